/*
 * Computes a node's absolute position by adding its own Position, or (0,0) when it has none, to
 * the recursively resolved position of its parent. A null parent matches none of the type tests,
 * so the recursion stops there at the origin.
 */
using System.Drawing;
using Ralvaro.Platform.Drawing.Template.Elements;

namespace Ralvaro.Platform.Drawing.Template.Processing
{
    class PositionResolver
    {
        public Point Resolve(INode node)
        {
            Point result = new Point();

            if (node is IPosition)
            {
                result = (node as IPosition).Position;
            }

            if (node is ListItemElement)
            {
                Point parentPosition = Resolve((node as ListItemElement).Parent);
                result = new Point(parentPosition.X + result.X, parentPosition.Y + result.Y);
            }

            if (node is IChildNode)
            {
                Point parentPosition = Resolve((node as IChildNode).Parent);
                result = new Point(parentPosition.X + result.X, parentPosition.Y + result.Y);
            }

            return result;
        }
    }
}
