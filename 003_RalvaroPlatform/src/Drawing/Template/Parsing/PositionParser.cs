/*
 * Copies whatever the point resolver returns for the position attribute into any IPosition target,
 * replacing the target's Position on every call.
 */
using System.Xml.Linq;

using Ralvaro.Platform.Drawing.Template.Parsing.Attribute;

namespace Ralvaro.Platform.Drawing.Template.Parsing
{
    internal class PositionParser
    {
        private readonly PointAttributeResolver _resolver;

        public PositionParser()
        {
            this._resolver = new PointAttributeResolver();
        }

        public void Parse(XElement source, IPosition result)
        {
            result.Position = this._resolver.Resolve(source, "position");
        }
    }
}
