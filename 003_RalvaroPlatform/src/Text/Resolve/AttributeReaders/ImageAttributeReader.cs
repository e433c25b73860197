/*
 * Reads the id, name and url of a product image as integer and string values for text resolution;
 * any other name yields null.
 */
using System;
using System.Collections.Generic;
using Ralvaro.Platform.Database;
using Ralvaro.Model;
using Ralvaro.Platform.Text.Resolve.Values;

namespace Ralvaro.Platform.Text.Resolve.AttributeReaders
{
    class ImageAttributeReader : IAttributeReader
    {
        readonly Database.Context context;

        readonly IDictionary<string, Func<ProductImage, IValue>> attributes;

        public ImageAttributeReader(Database.Context DB)
        {
            this.context = DB;

            this.attributes = new Dictionary<string, Func<ProductImage, IValue>>
            {
                { "id", (x) => { return new IntegerValue(x.Id); } },
                { "name", (x) => { return new StringValue(x.Name); } },
                { "url", (x) => { return new StringValue(x.Url); } }
            };
        }

        /// <summary>
        /// Looks up the exact key in the attribute table, then runs its reader on the entity cast
        /// to ProductImage.
        /// </summary>
        public IValue GetValue(object entity, string name)
        {
            if (attributes.ContainsKey(name))
            {
                return attributes[name](entity as ProductImage);
            }
            else
            {
                return null;
            }
        }

        /// <summary>
        /// Images have no parameterized attributes, so this overload returns null for every name.
        /// </summary>
        public IValue GetValue(object entity, string name, params object[] parameters)
        {
            return null;
        }
    }
}
