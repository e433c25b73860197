/*
 * Parses a text XML element into a TextElement: font and position come from the shared parsers,
 * alignment from the align resolver, the displayed value from the value resolver, and width from
 * the width attribute.
 */
using System.Xml.Linq;

using Ralvaro.Platform.Drawing.Template.Elements;
using Ralvaro.Platform.Drawing.Template.Parsing.Attribute;

namespace Ralvaro.Platform.Drawing.Template.Parsing.Element
{
    internal class TextElementParser : IElementParser<TextElement>
    {
        private readonly FontParser _fontParser;
        private readonly PositionParser _positionParser;
        private readonly AlignAttributeResolver _alignResolver;
        private readonly IntegerAttributeResolver _integerResolver;
        private readonly ValueAttributeResolver _valueResolver;

        public TextElementParser()
        {
            this._fontParser = new FontParser();
            this._positionParser = new PositionParser();
            this._alignResolver = new AlignAttributeResolver();
            this._valueResolver = new ValueAttributeResolver();
            this._integerResolver = new IntegerAttributeResolver();
        }

        public TextElement Parse(XElement source)
        {
            var target = new TextElement();
            this._fontParser.Parse(source, target);
            this._positionParser.Parse(source, target);
            target.Align = this._alignResolver.Resolve(source);
            // The value resolver is handed the whole element rather than an attribute name, so it
            // decides where the text is read from.
            target.Value = this._valueResolver.Parse(source);
            target.Width = this._integerResolver.Resolve(source, "width");

            return target;
        }
    }
}
