/*
 * Reads the id and the shop-side product id of an integration shop image for text resolution; any
 * other name yields null.
 */
using Ralvaro.Platform.Database;
using System;
using System.Collections.Generic;
using Ralvaro.Model;
using Ralvaro.Platform.Text.Resolve.Values;

namespace Ralvaro.Platform.Text.Resolve.AttributeReaders
{
    class IntegrationShopProductImageAttributeReader : IAttributeReader
    {
        readonly Database.Context context;

        readonly IDictionary<string, Func<IntegrationShopImage, IValue>> attributes;

        public IntegrationShopProductImageAttributeReader(Database.Context DB)
        {
            this.context = DB;

            // integration_product_id returns null itself when ShopProductId is null, rather than a
            // StringValue around null, so to the caller a missing shop id looks the same as an
            // unknown attribute.
            this.attributes = new Dictionary<string, Func<IntegrationShopImage, IValue>>
            {
                { "id", (x) => { return new IntegerValue(x.Id); } },
                { "integration_product_id", (x) => { return x.ShopProductId == null ? null : new StringValue(x.ShopProductId); } }
            };
        }

        public IValue GetValue(object entity, string name)
        {
            if (attributes.ContainsKey(name))
            {
                return attributes[name](entity as IntegrationShopImage);
            }
            else
            {
                return null;
            }
        }

        /// <summary>
        /// Returns null for every name, because no parameterized attributes are defined.
        /// </summary>
        public IValue GetValue(object Entity, string Name, params object[] Parameters)
        {
            return null;
        }
    }
}
