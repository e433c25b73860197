/*
 * One list entry with optional font overrides, a height and child nodes. Font lookup climbs to
 * Parent, the owning ListElement, for any value left unset.
 */
using System.Collections.Generic;
using System.Drawing;

namespace Ralvaro.Platform.Drawing.Template.Elements
{
    internal class ListItemElement : IFont, IParentNode, INode
    {
        public FontFamily FontFamily { get; set; }

        public float? FontSize { get; set; }

        public FontStyle? FontWeight { get; set; }

        public int? Height { get; set; }

        public IList<IChildNode> ChildList { get; set; }

        public ListElement Parent { get; set; }
    }
}
