/*
 * A positioned text node with alignment, width and font overrides. Its Value holds the template
 * expression that ListElementPopulator replaces with resolved text.
 */
using System.Drawing;

namespace Ralvaro.Platform.Drawing.Template.Elements
{
    internal class TextElement : IChildNode, INode, IFont, IPosition
    {
        public FontFamily FontFamily { get; set; }

        public float? FontSize { get; set; }

        public FontStyle? FontWeight { get; set; }

        public IParentNode Parent { get; set; }

        public Point Position { get; set; }

        public StringAlignment Align { get; set; }

        public string Value { get; set; }

        public int Width { get; set; }
    }
}
