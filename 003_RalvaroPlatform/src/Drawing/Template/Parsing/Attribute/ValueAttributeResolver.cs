/*
 * Builds a text value by appending the suffix attribute to the value attribute, each empty when
 * absent; value="[Total]" with suffix=" pcs" gives "[Total] pcs".
 */
using System.Xml.Linq;

namespace Ralvaro.Platform.Drawing.Template.Parsing.Attribute
{
    internal class ValueAttributeResolver
    {
        private readonly StringAttributeResolver _resolver;

        public ValueAttributeResolver()
        {
            _resolver = new StringAttributeResolver();
        }

        public string Parse(XElement source)
        {
            var value = _resolver.Resolve(source, "value");
            var suffix = _resolver.Resolve(source, "suffix");

            if (value == null)
            {
                value = string.Empty;
            }

            return value + (suffix ?? string.Empty);
        }
    }
}
