/*
 * A table node with columns and fixed header, footer and rows, plus an optional Template row
 * repeated once for each object in the collection named by Source.
 */
using System.Collections.Generic;
using System.Drawing;

namespace Ralvaro.Platform.Drawing.Template.Elements
{
    internal class TableElement: IChildNode, INode, IFont, IPosition
    {
        public FontFamily FontFamily { get; set; }

        public float? FontSize { get; set; }

        public FontStyle? FontWeight { get; set; }

        public IParentNode Parent { get; set; }

        public Point Position { get; set; }

        /// <summary>
        /// Shared by reference, not copied, between a table and the clones ListElementPopulator
        /// makes of it.
        /// </summary>
        public IList<TableColumnElement> ColumnList { get; set; }

        public IList<TableRowElement> RowList { get; set; }

        public TableRowElement Header { get; set; }

        public TableRowElement Footer { get; set; }

        public TableRowElement Template { get; set; }

        public TableStyleElement Style { get; set; }

        public string Source { get; set; }

        public int Width { get; set; }
    }
}
