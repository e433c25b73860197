/*
 * Resolves attributes of an integration offer by delegating to the product it refers to. Its own
 * table is empty, so each lookup falls through to a ProductAttributeReader over the offer's
 * Product, and an offer without a product yields null for every name.
 */
using System;
using System.Collections.Generic;
using Ralvaro.Platform.Database;
using Ralvaro.Model;

namespace Ralvaro.Platform.Text.Resolve.AttributeReaders
{
    class IntegrationAukroOfferAttributeReader : IAttributeReader
    {
        readonly Database.Context context;

        readonly IDictionary<string, Func<IntegrationAukroOffer, IValue>> attributes;

        /// <summary>
        /// Built once in the constructor with the same context and reused for every delegated
        /// lookup.
        /// </summary>
        readonly ProductAttributeReader productAttributeReader;

        public IntegrationAukroOfferAttributeReader(Database.Context context)
        {
            this.context = context;

            this.attributes = new Dictionary<string, Func<IntegrationAukroOffer, IValue>>
            {

            };

            this.productAttributeReader = new ProductAttributeReader(context);
        }

        /// <summary>
        /// Own keys are checked first, so a key added to the table would take precedence over a
        /// product attribute of the same name.
        /// </summary>
        public IValue GetValue(object entity, string name)
        {
            if (attributes.ContainsKey(name))
            {
                return attributes[name](entity as IntegrationAukroOffer);
            }
            else if ((entity as IntegrationAukroOffer).Product != null)
            {
                return productAttributeReader.GetValue((entity as IntegrationAukroOffer).Product, name);
            }
            else
            {
                return null;
            }
        }

        public IValue GetValue(object Entity, string Name, params object[] Parameters)
        {
            return null;
        }
    }
}
