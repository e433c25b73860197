/*
 * Resolves named attribute values of a ProductConfiguration for text templates, falling back to
 * its base product. Plain lookups first check a local table, which holds only "parameters" (the
 * configuration's Parameter as a string), and otherwise go to a ProductAttributeReader for the
 * configuration's Product. Calls with parameters always go to that product reader. When the
 * configuration has no product, both methods return null for anything not answered locally.
 */
using Ralvaro.Model;
using Ralvaro.Platform.Database;
using Ralvaro.Platform.Text.Resolve.Values;
using System;
using System.Collections.Generic;
using Context = Ralvaro.Platform.Database.Context;

namespace Ralvaro.Platform.Text.Resolve.AttributeReaders
{
    class ProductConfigurationAttributeReader : IAttributeReader
    {
        private Context context;
        IDictionary<string, Func<ProductConfiguration, IValue>> attributes;
        ProductAttributeReader productAttributeReader;

        public ProductConfigurationAttributeReader(Context context)
        {
            this.context = context;
            this.attributes = new Dictionary<string, Func<ProductConfiguration, IValue>>
            {
                { "parameters", x => new StringValue(x.Parameter) },
            };
            this.productAttributeReader = new ProductAttributeReader(context);
        }

        public IValue GetValue(object entity, string name)
        {
            // A local attribute name shadows a product attribute of the same name.
            if (attributes.ContainsKey(name))
            {
                // The cast throws InvalidCastException if the entity is not a
                // ProductConfiguration.
                return attributes[name]((ProductConfiguration)entity);
            }
            else if (((ProductConfiguration)entity).Product != null)
            {
                return productAttributeReader.GetValue(((ProductConfiguration)entity).Product, name);
            }

            return null;
        }

        /// <summary>
        /// Functions are the base product's.
        /// </summary>
        public IValue GetValue(object entity, string name, params object[] parameters)
        {
            var product = ((ProductConfiguration)entity).Product;
            return product != null ? productAttributeReader.GetValue(product, name, parameters) : null;
        }
    }
}
