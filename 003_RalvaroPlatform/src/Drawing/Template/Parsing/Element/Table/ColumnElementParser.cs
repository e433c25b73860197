/*
 * Builds a TableColumnElement from a column XML element: alignment comes from the align resolver,
 * which is given only the element and no attribute name, and width comes from the width attribute.
 */
using System.Xml.Linq;

using Ralvaro.Platform.Drawing.Template.Elements;
using Ralvaro.Platform.Drawing.Template.Parsing.Attribute;

namespace Ralvaro.Platform.Drawing.Template.Parsing.Element.Table
{
    internal class ColumnElementParser : IElementParser<TableColumnElement>
    {
        private readonly AlignAttributeResolver _alignResolver;
        private readonly IntegerAttributeResolver _integerResolver;

        public ColumnElementParser()
        {
            this._alignResolver = new AlignAttributeResolver();
            this._integerResolver = new IntegerAttributeResolver();
        }

        public TableColumnElement Parse(XElement source)
        {
            return new TableColumnElement
            {
                Align = this._alignResolver.Resolve(source),
                Width = this._integerResolver.Resolve(source, "width")
            };
        }
    }
}
