/*
 * Creates a CustomerServisBulk, not yet added to the context, whose billing and shipping country
 * codes and navigations all point to the Czech Republic.
 */
using Ralvaro.Model;
using System.Data.Entity;

namespace Ralvaro.Platform.Database.Factories
{
    public class CustomerServisBulkFactory : IModelFactory<CustomerServisBulk>
    {
        public CustomerServisBulk Create(Context context)
        {
            var CustomerServisBulk = context.CustomerServisBulk.Create();

            CustomerServisBulk.InvCountryCode = CountryCode.CzechRepublic;
            CustomerServisBulk.PostCountryCode = CountryCode.CzechRepublic;

            CustomerServisBulk.InvCountry = context.Country.Find(CountryCode.CzechRepublic);
            // Find checks entities the context already tracks first, so this second lookup returns
            // the same Country object without another query.
            CustomerServisBulk.PostCountry = context.Country.Find(CountryCode.CzechRepublic);

            return CustomerServisBulk;
        }
    }
}
