/*
 * Exposes only the Name of a product parameter model as a string value; any other name, and the
 * parameterized overload, yield null.
 */
using System;
using System.Collections.Generic;
using Ralvaro.Platform.Models;
using Ralvaro.Platform.Text.Resolve.Values;

namespace Ralvaro.Platform.Text.Resolve.AttributeReaders
{
    class ProductParameterModelAttributeReader : IAttributeReader
    {
        readonly Database.Context _context;
        readonly IDictionary<string, Func<ProductParameterModel, IValue>> _attributes;

        public ProductParameterModelAttributeReader(Database.Context context)
        {
            _context = context;
            _attributes = new Dictionary<string, Func<ProductParameterModel, IValue>>()
            {
                { "name", (x) => { return new StringValue(x.Name); } }
            };
        }

        /// <summary>
        /// Looks up the exact key, then runs its reader on the entity cast to
        /// ProductParameterModel.
        /// </summary>
        public IValue GetValue(object entity, string name)
        {
            if (_attributes.ContainsKey(name))
            {
                return _attributes[name](entity as ProductParameterModel);
            }
            else
            {
                return null;
            }
        }

        /// <summary>
        /// Returns null for every name, because parameter models have no parameterized attributes.
        /// </summary>
        public IValue GetValue(object entity, string name, params object[] parameters)
        {
            return null;
        }
    }
}
