/*
 * Resolves customer attributes for text templates: contact data, invoicing (inv_) and postal
 * (post_) address parts, derived full names, and the username of a linked integration account. Two
 * tables back the two GetValue overloads, Attributes for plain names and Functions for names that
 * take parameters. Both are filled once in the constructor and only read afterwards, and a name
 * missing from its table yields null.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Ralvaro.Platform.Database;
using Ralvaro.Model;
using Ralvaro.Platform.Text.Resolve.Values;

namespace Ralvaro.Platform.Text.Resolve.AttributeReaders
{
    class CustomerAttributeReader : IAttributeReader
    {
        readonly Database.Context DB;

        readonly IDictionary<string, Func<Customer, IValue>> Attributes;

        /// <summary>
        /// Parameterized readers keyed by name; the table is built empty, so every parameterized
        /// lookup resolves to null.
        /// </summary>
        readonly IDictionary<string, Func<Customer, object[], IValue>> Functions;

        public CustomerAttributeReader(Database.Context DB)
        {
            // The full-name keys prefer a non-empty company name. Otherwise inv_full_name uses
            // FullInvName, and post_full_name joins name and surname with a space and trims the
            // result, so an empty surname leaves just the name and both empty give an empty
            // string.
            this.DB = DB;

            // The country keys yield an empty value for a customer without a country record.
            Attributes = new Dictionary<string, Func<Customer, IValue>>
            {
                { "dic", (x) => { return new StringValue(x.Dic); } },
                { "email", (x) => { return new StringValue(x.Email); } },
                { "ico", (x) => { return new StringValue(x.Ico); } },
                { "id", (x) => { return new IntegerValue(x.Id); } },
                { "integration_aukro_customer_name", (x) => { return GetIntegrationAukroCustomerNameValue(x); } },
                { "inv_company", (x) => { return new StringValue(x.InvCompany); } },
                { "inv_name", (x) => { return new StringValue(x.InvName); } },
                { "inv_surname", (x) => { return new StringValue(x.InvSurname); } },
                { "inv_street", (x) => { return new StringValue(x.InvStreet); } },
                { "inv_city", (x) => { return new StringValue(x.InvCity); } },
                { "inv_zip", (x) => { return new StringValue(x.InvZip); } },
                { "inv_country", (x) => { return new StringValue(x.InvCountry?.Name ?? string.Empty); } },
                { "inv_full_name", (x) => { return new StringValue(!string.IsNullOrEmpty(x.InvCompany) ? x.InvCompany : x.FullInvName); } },
                { "phone", (x) => { return new StringValue(x.Phone1); } },
                { "post_company", (x) => { return new StringValue(x.PostCompany); } },
                { "post_name", (x) => { return new StringValue(x.PostName); } },
                { "post_surname", (x) => { return new StringValue(x.PostSurname); } },
                { "post_street", (x) => { return new StringValue(x.PostStreet); } },
                { "post_city", (x) => { return new StringValue(x.PostCity); } },
                { "post_zip", (x) => { return new StringValue(x.PostZip); } },
                { "post_country", (x) => { return new StringValue(x.PostCountry?.Name ?? string.Empty); } },
                { "post_full_name", (x) => { return new StringValue(!string.IsNullOrEmpty(x.PostCompany) ? x.PostCompany : (x.PostName + " " + x.PostSurname).Trim()); } }
            };

            Functions = new Dictionary<string, Func<Customer, object[], IValue>>
            {

            };
        }

        /// <summary>
        /// Returns the Username of the first entry in the customer's integration collection, or
        /// null when the collection is empty; when there are several entries, only the first in
        /// collection order is used.
        /// </summary>
        private StringValue GetIntegrationAukroCustomerNameValue(Customer source)
        {
            if (source.IntegrationAukroCustomerCollection.Any())
            {
                return new StringValue(source.IntegrationAukroCustomerCollection.First().Username);
            }
            else
            {
                return null;
            }
        }

        public IValue GetValue(object entity, string name)
        {
            if (Attributes.ContainsKey(name))
            {
                return Attributes[name](entity as Customer);
            }
            else
            {
                return null;
            }
        }

        /// <summary>
        /// Works like the plain overload but looks in Functions, and passes the caller's parameters
        /// to the reader unchanged.
        /// </summary>
        public IValue GetValue(object entity, string name, params object[] parameters)
        {
            if (Functions.ContainsKey(name))
            {
                return Functions[name](entity as Customer, parameters);
            }
            else
            {
                return null;
            }
        }
    }
}
