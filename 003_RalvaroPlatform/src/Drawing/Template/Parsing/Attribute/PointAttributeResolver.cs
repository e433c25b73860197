/*
 * Reads a named point attribute from an element. It yields (0, 0) both when the attribute is
 * absent and when its value does not hold exactly two numbers, so the two cases cannot be told
 * apart.
 */
using System.Drawing;
using System.Xml.Linq;

namespace Ralvaro.Platform.Drawing.Template.Parsing.Attribute
{
    internal class PointAttributeResolver
    {
        private readonly PointAttributeParser _parser;
        private readonly AttributeResolver _resolver;

        public PointAttributeResolver()
        {
            _parser = new PointAttributeParser();
            _resolver = new AttributeResolver();
        }

        public Point Resolve(XElement source, string attributeName)
        {
            var attribute = _resolver.Resolve(source, attributeName);

            if (attribute != null)
            {
                return _parser.Parse(attribute);
            }
            else
            {
                return new Point();
            }
        }
    }
}
