/*
 * Builds a free-standing LineElement from an XML element, reading its start and end points through
 * the point resolver and its stroke width from the width attribute through the integer resolver.
 */
using System.Xml.Linq;

using Ralvaro.Platform.Drawing.Template.Elements;
using Ralvaro.Platform.Drawing.Template.Parsing.Attribute;

namespace Ralvaro.Platform.Drawing.Template.Parsing.Element
{
    internal class LineElementParser : IElementParser<LineElement>
    {
        private readonly PointAttributeResolver _pointResolver;
        private readonly IntegerAttributeResolver _widthResolver;

        public LineElementParser()
        {
            this._pointResolver = new PointAttributeResolver();
            this._widthResolver = new IntegerAttributeResolver();
        }

        public LineElement Parse(XElement source)
        {
            // One point resolver serves both ends; only the attribute name passed in tells start
            // from end.
            return new LineElement
            {
                Start = this._pointResolver.Resolve(source, "start"),
                End = this._pointResolver.Resolve(source, "end"),
                Width = this._widthResolver.Resolve(source, "width")
            };
        }
    }
}
