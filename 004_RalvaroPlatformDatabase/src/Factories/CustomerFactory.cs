/*
 * Creates a Customer with the Czech Republic as both billing and shipping country, setting the
 * code keys and the Country navigations found by Find, which stay null if that country row is
 * missing; the customer is not added to the context.
 */
using Ralvaro.Model;
using System.Data.Entity;

namespace Ralvaro.Platform.Database.Factories
{
    public class CustomerFactory : IModelFactory<Customer>
    {
        public Customer Create(Context context)
        {
            var Customer = context.Customer.Create();
            
            Customer.InvCountryCode = CountryCode.CzechRepublic;
            Customer.PostCountryCode = CountryCode.CzechRepublic;

            Customer.InvCountry = context.Country.Find(CountryCode.CzechRepublic);
            Customer.PostCountry = context.Country.Find(CountryCode.CzechRepublic);

            return Customer;
        }
    }
}
