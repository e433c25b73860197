/*
 * Builds a ListLineElement whose only property read here is Width, taken from the width attribute
 * through the integer resolver; everything else keeps its default.
 */
using System.Xml.Linq;

using Ralvaro.Platform.Drawing.Template.Elements;
using Ralvaro.Platform.Drawing.Template.Parsing.Attribute;

namespace Ralvaro.Platform.Drawing.Template.Parsing.Element.List
{
    internal class LineElementParser : IElementParser<ListLineElement>
    {
        private readonly IntegerAttributeResolver _resolver;

        public LineElementParser()
        {
            this._resolver = new IntegerAttributeResolver();
        }

        public ListLineElement Parse(XElement source)
        {
            return new ListLineElement
            {
                Width = this._resolver.Resolve(source, "width")
            };
        }
    }
}
