/*
 * Resolves named attributes of a purchase line item into typed values (string, date, integer,
 * decimal) through a name-to-reader table built once per instance. Lookup uses the default
 * Dictionary comparer, so keys must match exactly, including case; unknown names yield null.
 */
using Ralvaro.Platform.Database;
using System;
using System.Collections.Generic;
using Ralvaro.Platform.Text.Resolve.Values;

namespace Ralvaro.Platform.Text.Resolve.AttributeReaders
{
    public class BuyItemAttributeReader : IAttributeReader
    {
        readonly Database.Context Context;

        readonly IDictionary<string, Func<BuyItem, IValue>> Attributes;

        public BuyItemAttributeReader(Database.Context context)
        {
            this.Context = context;

            // "sum" is computed on each read as Price times Quantity, e.g. price 12.50 and
            // quantity 3 give 37.50; "type" ignores the entity and returns the same fixed literal
            // for every item.
            this.Attributes = new Dictionary<string, Func<BuyItem, IValue>>
            {
                { "code", (x) => { return new StringValue(x.Code); } },
                { "date", (x) => { return new DateValue(x.Date); } },
                { "id", (x) => { return new IntegerValue(x.Id); } },
                { "model", (x) => { return new StringValue(x.Model); } },
                { "parameters", (x) => { return new StringValue(x.ParameterString); } },
                { "price", (x) => { return new DecimalValue(x.Price); } },
                { "quantity", (x) => { return new DecimalValue(x.Quantity); } },
                { "sum", (x) => { return new DecimalValue(x.Price * x.Quantity); } },
                { "title", (x) => { return new StringValue(x.Title); } },
                { "type", (x) => { return new StringValue("Nákup"); } }
            };
        }

        public IValue GetValue(object entity, string name)
        {
            if (Attributes.ContainsKey(name))
            {
                return Attributes[name](entity as BuyItem);
            }
            else
            {
                return null;
            }
        }

        /// <summary>
        /// Line items have no parameterized attributes, so this overload returns null for every
        /// name.
        /// </summary>
        public IValue GetValue(object Entity, string Name, params object[] Parameters)
        {
            return null;
        }
    }
}
