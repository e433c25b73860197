/*
 * A repeating list node with font defaults and fixed header, footer and items, plus an optional
 * Template item cloned once for each object in the collection named by Source.
 */
using System.Collections.Generic;
using System.Drawing;

namespace Ralvaro.Platform.Drawing.Template.Elements
{
    internal class ListElement : IChildNode, INode, IFont, IPosition
    {
        public FontFamily FontFamily { get; set; }

        public float? FontSize { get; set; }

        public FontStyle? FontWeight { get; set; }

        public IParentNode Parent { get; set; }

        public Point Position { get; set; }

        public IList<ListItemElement> ItemList { get; set; }

        public ListItemElement Header { get; set; }

        public ListItemElement Footer { get; set; }

        public ListItemElement Template { get; set; }

        public ListStyleElement Style { get; set; }

        /// <summary>
        /// ListElementPopulator sets this and Template to null after expanding the template, so a
        /// later populate pass does not expand it again.
        /// </summary>
        public string Source { get; set; }

        public int? Width { get; set; }
    }
}
