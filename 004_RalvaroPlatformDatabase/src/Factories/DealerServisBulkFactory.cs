using Ralvaro.Model;
using System.Data.Entity;

namespace Ralvaro.Platform.Database.Factories
{
    public class DealerServisBulkFactory : IModelFactory<DealerServisBulk>
    {
        /// <summary>
        /// Same defaults as the single claim factory: Czech Republic for both billing and shipping
        /// country.
        /// </summary>
        public DealerServisBulk Create(Context context)
        {
            var DealerServis = context.DealerServisBulk.Create();

            DealerServis.InvCountryCode = CountryCode.CzechRepublic;
            DealerServis.PostCountryCode = CountryCode.CzechRepublic;

            DealerServis.InvCountry = context.Country.Find(CountryCode.CzechRepublic);
            DealerServis.PostCountry = context.Country.Find(CountryCode.CzechRepublic);


            return DealerServis;
        }
    }
}
