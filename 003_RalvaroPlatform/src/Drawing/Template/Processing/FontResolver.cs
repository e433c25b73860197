/*
 * Builds a Font for a template node by resolving family, size and style separately, each from the
 * nearest node that sets it, starting with the node itself. The lookup climbs from a
 * ListItemElement to its owning list and from any other child node to its Parent. It falls back to
 * generic sans-serif, size 10 and regular when nothing on the way sets a value. A null parent
 * matches none of the checks and so gets the defaults.
 */
using System.Drawing;

namespace Ralvaro.Platform.Drawing.Template.Processing
{
    internal class FontResolver
    {
        public Font Resolve(INode node)
        {
            var family = ResolveFontFamily(node);
            var size = ResolveFontSize(node);
            var weight = ResolveFontWeight(node);

            return new Font(family, size, weight);
        }

        private FontFamily ResolveFontFamily(INode node)
        {
            if (node is IFont && ((IFont)node).FontFamily != null)
            {
                return ((IFont)node).FontFamily;
            }

            // ListItemElement needs its own branch because it is not an IChildNode; its Parent is
            // typed ListElement instead.
            if (node is Elements.ListItemElement)
            {
                return ResolveFontFamily(((Elements.ListItemElement)node).Parent);
            }
            
            if (node is IChildNode)
            {
                return ResolveFontFamily(((IChildNode)node).Parent);
            }

            return FontFamily.GenericSansSerif;
        }

        private float ResolveFontSize(INode node)
        {
            if (node is IFont)
            {
                if (((IFont)node).FontSize.HasValue)
                {
                    return ((IFont)node).FontSize.Value;
                }
            }

            if (node is Elements.ListItemElement)
            {
                return ResolveFontSize(((Elements.ListItemElement)node).Parent);
            }

            if (node is IChildNode)
            {
                return ResolveFontSize(((IChildNode)node).Parent);
            }

            // A text inside a box on a page gets 10 if no node sets a size; if only the box sets
            // 12, the text gets 12.
            return 10;
        }

        private FontStyle ResolveFontWeight(INode node)
        {
            if (node is IFont)
            {
                if (((IFont)node).FontWeight.HasValue)
                {
                    return ((IFont)node).FontWeight.Value;
                }
            }

            if (node is Elements.ListItemElement)
            {
                return ResolveFontWeight(((Elements.ListItemElement)node).Parent);
            }

            if (node is IChildNode)
            {
                return ResolveFontWeight(((IChildNode)node).Parent);
            }

            return FontStyle.Regular;
        }
    }
}
