/*
 * Creates a DealerServisBulk preset to the Czech Republic for billing and shipping, with codes and
 * Country navigations both filled; the navigations are null if Find finds no such country row.
 */
using Ralvaro.Model;
using System.Data.Entity;

namespace Ralvaro.Platform.Database.Factories
{
    public class DealerServisBulkFactory : IModelFactory<DealerServisBulk>
    {
        public DealerServisBulk Create(Context context)
        {
            var DealerServisBulk = context.DealerServisBulk.Create();

            DealerServisBulk.InvCountryCode = CountryCode.CzechRepublic;
            DealerServisBulk.PostCountryCode = CountryCode.CzechRepublic;

            DealerServisBulk.InvCountry = context.Country.Find(CountryCode.CzechRepublic);
            DealerServisBulk.PostCountry = context.Country.Find(CountryCode.CzechRepublic);


            return DealerServisBulk;
        }
    }
}
