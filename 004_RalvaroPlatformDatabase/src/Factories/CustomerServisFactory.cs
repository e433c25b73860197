/*
 * Creates a CustomerServis with the Czech Republic preset as billing and shipping country, both as
 * codes and as Country navigations from Find; the caller must add it to the context to save it.
 */
using Ralvaro.Model;
using System.Data.Entity;

namespace Ralvaro.Platform.Database.Factories
{
    public class CustomerServisFactory : IModelFactory<CustomerServis>
    {
        public CustomerServis Create(Context context)
        {
            var CustomerServis = context.CustomerServis.Create();

            CustomerServis.InvCountryCode = CountryCode.CzechRepublic;
            CustomerServis.PostCountryCode = CountryCode.CzechRepublic;

            CustomerServis.InvCountry = context.Country.Find(CountryCode.CzechRepublic);
            CustomerServis.PostCountry = context.Country.Find(CountryCode.CzechRepublic);


            return CustomerServis;
        }
    }
}
