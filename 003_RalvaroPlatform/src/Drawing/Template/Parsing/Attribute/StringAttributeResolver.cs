/*
 * Returns an attribute's raw text, or an empty string when the attribute is absent. The align and
 * style lookups rely on this, comparing the result directly against their dictionary keys.
 */
using System.Xml.Linq;

namespace Ralvaro.Platform.Drawing.Template.Parsing.Attribute
{
    internal class StringAttributeResolver
    {
        private readonly AttributeResolver _resolver;

        public StringAttributeResolver()
        {
            _resolver = new AttributeResolver();
        }

        public string Resolve(XElement source, string attributeName)
        {
            var attribute = _resolver.Resolve(source, attributeName);

            if (attribute == null)
            {
                return string.Empty;
            }
            else
            {
                return attribute.Value;
            }
        }
    }
}
