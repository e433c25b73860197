/*
 * One table row with font overrides, padding and cells. It is not an INode, so it has no parent
 * for font lookup.
 */
using System.Collections.Generic;
using System.Drawing;

namespace Ralvaro.Platform.Drawing.Template.Elements
{
    internal class TableRowElement: IFont
    {
        public FontFamily FontFamily { get; set; }

        public float? FontSize { get; set; }

        public FontStyle? FontWeight { get; set; }

        public int Padding { get; set; }

        public IList<TableCellElement> CellList { get; set; }
    }
}
