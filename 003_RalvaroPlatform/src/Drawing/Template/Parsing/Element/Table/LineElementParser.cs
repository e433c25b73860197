/*
 * Builds a TableLineElement for one table style line; only its Width is read here, from the width
 * attribute, while where the line goes is decided by the table style parser that calls this.
 */
using System.Xml.Linq;

using Ralvaro.Platform.Drawing.Template.Elements;
using Ralvaro.Platform.Drawing.Template.Parsing.Attribute;

namespace Ralvaro.Platform.Drawing.Template.Parsing.Element.Table
{
    internal class LineElementParser : IElementParser<TableLineElement>
    {
        private readonly IntegerAttributeResolver _resolver;

        public LineElementParser()
        {
            this._resolver = new IntegerAttributeResolver();
        }

        public TableLineElement Parse(XElement source)
        {
            return new TableLineElement
            {
                Width = this._resolver.Resolve(source, "width")
            };
        }
    }
}
