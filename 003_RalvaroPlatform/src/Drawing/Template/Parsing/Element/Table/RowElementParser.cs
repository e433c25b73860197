/*
 * Parses a table row element into a TableRowElement with its font, padding and cells; the same
 * parser also handles header, footer and template rows. Cells are the row's direct children named
 * cell, matched by local name in any letter case, and each becomes a TableCellElement holding only
 * its value attribute.
 */
using System.Collections.Generic;
using System.Linq;
using System.Xml.Linq;

using Ralvaro.Platform.Drawing.Template.Elements;
using Ralvaro.Platform.Drawing.Template.Parsing.Attribute;

namespace Ralvaro.Platform.Drawing.Template.Parsing.Element.Table
{
    internal class RowElementParser : IElementParser<TableRowElement>
    {
        private readonly FontParser _fontParser;
        private readonly IntegerAttributeResolver _integerResolver;
        private readonly StringAttributeResolver _stringResolver;

        public RowElementParser()
        {
            this._fontParser = new FontParser();
            this._integerResolver = new IntegerAttributeResolver();
            this._stringResolver = new StringAttributeResolver();
        }

        public TableRowElement Parse(XElement source)
        {
            var target = new TableRowElement();
            this._fontParser.Parse(source, target);
            target.Padding = this._integerResolver.Resolve(source, "padding");
            target.CellList = this.ParseCellList(source);

            return target;
        }

        private IList<TableCellElement> ParseCellList(XElement source)
        {
            IList<TableCellElement> result = new List<TableCellElement>();
            // Other child elements are ignored; cells keep document order, and a row with no cell
            // children gets an empty, non-null list.
            var cells = source.Elements().Where(x => x.Name.LocalName.ToLower() == "cell");

            foreach (var cell in cells)
            {
                var target = new TableCellElement
                {
                    Value = this._stringResolver.Resolve(cell, "value")
                };

                result.Add(target);
            }

            return result;
        }
    }
}
