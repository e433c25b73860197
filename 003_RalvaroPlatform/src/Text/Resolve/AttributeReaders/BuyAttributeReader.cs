/*
 * Maps template attribute names to values read from a purchase; only the "identifier" key is
 * defined, and it wraps the entity's Identifier in a string value.
 */
using System;
using System.Collections.Generic;
using Ralvaro.Platform.Database;
using Ralvaro.Model;
using Ralvaro.Platform.Text.Resolve.Values;

namespace Ralvaro.Platform.Text.Resolve.AttributeReaders
{
    class BuyAttributeReader : IAttributeReader
    {
        readonly Database.Context DB;

        readonly IDictionary<string, Func<Buy, IValue>> Attributes;

        public BuyAttributeReader(Database.Context DB)
        {
            this.DB = DB;

            this.Attributes = new Dictionary<string, Func<Buy, IValue>>
            {
                { "identifier", (x) => { return new StringValue(x.Identifier); } }
            };
        }

        /// <summary>
        /// Finds the name in the table and runs its reader on the entity cast to Buy; an unknown
        /// name gives null instead of an exception.
        /// </summary>
        public IValue GetValue(object entity, string name)
        {
            if (Attributes.ContainsKey(name))
            {
                return Attributes[name](entity as Buy);
            }
            else
            {
                return null;
            }
        }

        /// <summary>
        /// Purchases have no parameterized attributes, so this overload returns null for every
        /// name.
        /// </summary>
        public IValue GetValue(object Entity, string Name, params object[] Parameters)
        {
            return null;
        }
    }
}
