/*
 * Reads one integer attribute from an element and returns 0 when the attribute is absent.
 */
using System.Linq;
using System.Xml.Linq;

namespace Ralvaro.Platform.Drawing.Template.Parsing.Attribute
{
    internal class IntegerAttributeResolver
    {
        private readonly IntegerAttributeParser _parser;
        private readonly AttributeResolver _resolver;

        public IntegerAttributeResolver()
        {
            _parser = new IntegerAttributeParser();
            _resolver = new AttributeResolver();
        }

        public int Resolve(XElement source, string attributeName)
        {
            var attribute = _resolver.Resolve(source, attributeName);

            if (attribute != null)
            {
                // "12px" gives 12. A value with no digits or with several numbers makes Parse
                // return null, and then First throws.
                return _parser.Parse(attribute, 1).First();
            }
            else
            {
                return 0;
            }
        }
    }
}
