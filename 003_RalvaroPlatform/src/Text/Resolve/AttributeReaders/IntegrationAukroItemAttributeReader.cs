/*
 * Exposes only the "id" of an integration item as an integer value; unlike the other readers, it
 * keeps no reference to the context it is given.
 */
using System;
using System.Collections.Generic;
using Ralvaro.Platform.Database;
using Ralvaro.Model;
using Ralvaro.Platform.Text.Resolve.Values;

namespace Ralvaro.Platform.Text.Resolve.AttributeReaders
{
    class IntegrationAukroItemAttributeReader : IAttributeReader
    {
        readonly IDictionary<string, Func<IntegrationAukroItem, IValue>> attributes;

        public IntegrationAukroItemAttributeReader(Database.Context context)
        {
            this.attributes = new Dictionary<string, Func<IntegrationAukroItem, IValue>>
            {
                { "id", (x) => { return new IntegerValue(x.Id); } }
            };
        }

        /// <summary>
        /// An unknown name returns null; "id" runs on the entity after the cast.
        /// </summary>
        public IValue GetValue(object entity, string name)
        {
            if (attributes.ContainsKey(name))
            {
                return attributes[name](entity as IntegrationAukroItem);
            }
            else
            {
                return null;
            }
        }

        /// <summary>
        /// Returns null for every name, because no parameterized attributes exist.
        /// </summary>
        public IValue GetValue(object Entity, string Name, params object[] Parameters)
        {
            return null;
        }
    }
}
