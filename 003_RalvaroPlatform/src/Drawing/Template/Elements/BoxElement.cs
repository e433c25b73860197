/*
 * A rectangular template region with position, size, optional font overrides and border width that
 * holds child nodes and sits inside a parent.
 */
using System.Collections.Generic;
using System.Drawing;

namespace Ralvaro.Platform.Drawing.Template.Elements
{
    internal class BoxElement : IFont, IPosition, ISize, IChildNode, INode, IParentNode
    {
        public FontFamily FontFamily { get; set; }

        public float? FontSize { get; set; }

        public FontStyle? FontWeight { get; set; }

        public Point Position { get; set; }

        public Size Size { get; set; }

        public int BorderWidth { get; set; }

        /// <summary>
        /// BoxElementProcessor reads this. An ISNOTEMPTY(name) expression hides the box when that
        /// name resolves to empty text; null or any other text leaves the box visible.
        /// </summary>
        public string Condition { get; set; }

        public IParentNode Parent { get; set; }

        public IList<IChildNode> ChildList { get; set; }
    }
}
