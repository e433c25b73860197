/*
 * Parses one list row, header, footer or template element into a ListItemElement: the font and
 * parent parsers fill the shared properties, and an optional height attribute is read as an
 * integer.
 */
using System.Linq;
using System.Xml.Linq;

using Ralvaro.Platform.Drawing.Template.Elements;
using Ralvaro.Platform.Drawing.Template.Parsing.Attribute;

namespace Ralvaro.Platform.Drawing.Template.Parsing.Element.List
{
    internal class ItemElementParser : IElementParser<ListItemElement>
    {
        private readonly FontParser _fontParser;
        private readonly ParentParser _parentParser;
        private readonly IntegerAttributeParser integerAttributeParser;
        private readonly AttributeResolver attributeResolver;

        public ItemElementParser()
        {
            this._fontParser = new FontParser();
            this._parentParser = new ParentParser();
            this.integerAttributeParser = new IntegerAttributeParser();
            this.attributeResolver = new AttributeResolver();
        }

        public ListItemElement Parse(XElement source)
        {
            var target = new ListItemElement();
            this._fontParser.Parse(source, target);
            this._parentParser.Parse(source, target);
            // Height is set only when the attribute exists, otherwise the item keeps its default;
            // when present, the attribute goes to the integer parser with an argument of 1 and the
            // first value it returns is used.
            var attribute = this.attributeResolver.Resolve(source, "height");

            if (attribute != null)
            {
                target.Height = this.integerAttributeParser.Parse(attribute, 1).First();
            }

            return target;
        }
    }
}
