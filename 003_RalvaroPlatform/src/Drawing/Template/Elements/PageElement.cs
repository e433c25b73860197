/*
 * Top of the node tree, since it has no Parent. It holds the page size, page-wide font defaults,
 * top-level children and a separate Expander box.
 */
using System.Collections.Generic;
using System.Drawing;

namespace Ralvaro.Platform.Drawing.Template.Elements
{
    internal class PageElement : IFont, ISize, IParentNode, INode
    {
        public FontFamily FontFamily { get; set; }

        public float? FontSize { get; set; }

        public FontStyle? FontWeight { get; set; }

        public Size Size { get; set; }

        public IList<IChildNode> ChildList { get; set; }

        public BoxElement Expander { get; set; }
    }
}
