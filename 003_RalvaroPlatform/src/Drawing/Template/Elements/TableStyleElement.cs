/*
 * The optional border and separator lines of a table. Unlike the list style it also has a
 * VerticalSeparator between columns, and any line the template omits stays null.
 */
namespace Ralvaro.Platform.Drawing.Template.Elements
{
    internal class TableStyleElement
    {
        public TableLineElement TopBorder { get; set; }

        public TableLineElement LeftBorder { get; set; }

        public TableLineElement RightBorder { get; set; }

        public TableLineElement BottomBorder { get; set; }

        public TableLineElement HeaderSeparator { get; set; }

        public TableLineElement FooterSeparator { get; set; }

        public TableLineElement VerticalSeparator { get; set; }

        public TableLineElement HorizontalSeparator { get; set; }
    }
}
