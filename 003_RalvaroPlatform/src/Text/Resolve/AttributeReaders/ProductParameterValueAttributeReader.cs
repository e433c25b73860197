/*
 * Resolves the single "value" attribute of a product parameter value for text output; other names
 * and the parameterized overload yield null.
 */
using System;
using System.Collections.Generic;
using Ralvaro.Platform.Database;
using Ralvaro.Model;
using Ralvaro.Platform.Text.Resolve.Values;

namespace Ralvaro.Platform.Text.Resolve.AttributeReaders
{
    class ProductParameterValueAttributeReader : IAttributeReader
    {
        readonly Database.Context _context;
        readonly IDictionary<string, Func<ProductParameterValue, IValue>> _attributes;

        public ProductParameterValueAttributeReader(Database.Context context)
        {
            _context = context;
            // When an option is linked, the option's Value is used instead of the record's own
            // Value; otherwise the record's own Value is used.
            _attributes = new Dictionary<string, Func<ProductParameterValue, IValue>>()
            {
                { "value", (x) => { return new StringValue(x.ProductParameterOption != null ? x.ProductParameterOption.Value : x.Value); } }
            };
        }

        public IValue GetValue(object entity, string name)
        {
            if (_attributes.ContainsKey(name))
            {
                return _attributes[name](entity as ProductParameterValue);
            }
            else
            {
                return null;
            }
        }

        public IValue GetValue(object entity, string name, params object[] parameters)
        {
            return null;
        }
    }
}
