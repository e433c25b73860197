/*
 * A straight template line of a given stroke width, whose Start and End are shifted by the
 * resolved position when drawn.
 */
using System.Drawing;

namespace Ralvaro.Platform.Drawing.Template.Elements
{
    internal class LineElement : IChildNode, INode
    {
        public IParentNode Parent { get; set; }

        public Point Start { get; set; }

        public Point End { get; set; }

        public int Width { get; set; }
    }
}
