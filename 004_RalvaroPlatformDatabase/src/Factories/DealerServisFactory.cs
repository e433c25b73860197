/*
 * Creates a DealerServis whose billing and shipping country codes and Find-loaded Country
 * navigations default to the Czech Republic, without adding it to the context.
 */
using Ralvaro.Model;
using System.Data.Entity;

namespace Ralvaro.Platform.Database.Factories
{
    public class DealerServisFactory : IModelFactory<DealerServis>
    {
        public DealerServis Create(Context context)
        {
            var DealerServis = context.DealerServis.Create();

            DealerServis.InvCountryCode = CountryCode.CzechRepublic;
            DealerServis.PostCountryCode = CountryCode.CzechRepublic;

            DealerServis.InvCountry = context.Country.Find(CountryCode.CzechRepublic);
            DealerServis.PostCountry = context.Country.Find(CountryCode.CzechRepublic);

            return DealerServis;
        }
    }
}
