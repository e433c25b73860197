/*
 * Builds a BoxElement from one XML element by running the shared font, position, size and parent
 * parsers over it in turn, each writing its part into the same new instance. It then reads the
 * borderwidth and condition attributes through the integer and string resolvers. Each call creates
 * a fresh element, so parsed boxes never share state.
 */
using System.Xml.Linq;

using Ralvaro.Platform.Drawing.Template.Elements;
using Ralvaro.Platform.Drawing.Template.Parsing.Attribute;

namespace Ralvaro.Platform.Drawing.Template.Parsing.Element
{
    internal class BoxElementParser : IElementParser<BoxElement>
    {
        private readonly FontParser _fontParser;
        private readonly PositionParser _positionParser;
        private readonly SizeParser _sizeParser;
        private readonly ParentParser _parentParser;
        private readonly IntegerAttributeResolver _integerResolver;
        private readonly StringAttributeResolver _stringResolver;

        public BoxElementParser()
        {
            // The helper parsers are created once per BoxElementParser and reused for every Parse
            // call; PageElementParser keeps one such instance to parse its expanders.
            this._fontParser = new FontParser();
            this._positionParser = new PositionParser();
            this._sizeParser = new SizeParser();
            this._parentParser = new ParentParser();
            this._integerResolver = new IntegerAttributeResolver();
            this._stringResolver = new StringAttributeResolver();
        }

        public BoxElement Parse(XElement source)
        {
            var target = new BoxElement();
            this._fontParser.Parse(source, target);
            this._positionParser.Parse(source, target);
            this._sizeParser.Parse(source, target);
            this._parentParser.Parse(source, target);
            target.BorderWidth = this._integerResolver.Resolve(source, "borderwidth");
            target.Condition = this._stringResolver.Resolve(source, "condition");

            return target;
        }
    }
}
