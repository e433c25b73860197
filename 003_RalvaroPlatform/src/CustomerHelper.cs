using Ralvaro.Platform.Database;

namespace Ralvaro.Platform
{
    public static class CustomerHelper
    {
        /// <summary>
        /// The company when set, otherwise name and surname.
        /// </summary>
        public static string GetFullName(ISimpleCustomer customer)
        {
            return !string.IsNullOrEmpty(customer.Company) ? customer.Company : (customer.Name + " " + customer.Surname).Trim();
        }
    }
}
