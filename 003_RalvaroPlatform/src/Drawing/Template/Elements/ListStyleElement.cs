/*
 * The optional border and separator lines of a list. StyleElementParser fills each one from a line
 * whose type and orientation match it, and any left unmatched stay null.
 */
namespace Ralvaro.Platform.Drawing.Template.Elements
{
    internal class ListStyleElement
    {
        public ListLineElement TopBorder { get; set; }

        public ListLineElement LeftBorder { get; set; }

        public ListLineElement RightBorder { get; set; }

        public ListLineElement BottomBorder { get; set; }

        public ListLineElement HeaderSeparator { get; set; }

        public ListLineElement FooterSeparator { get; set; }

        public ListLineElement HorizontalSeparator { get; set; }
    }
}
