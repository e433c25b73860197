/*
 * Turns an image XML element into an ImageElement: position and size come from the shared parsers,
 * and the text of the source attribute becomes the image Source.
 */
using System.Xml.Linq;

namespace Ralvaro.Platform.Drawing.Template.Parsing.Element
{
    internal class ImageElementParser : IElementParser<ImageElement>
    {
        private readonly AttributeResolver _attributeResolver;
        private readonly PositionParser _positionParser;
        private readonly SizeParser _sizeParser;

        public ImageElementParser()
        {
            this._attributeResolver = new AttributeResolver();
            this._positionParser = new PositionParser();
            this._sizeParser = new SizeParser();
        }

        public ImageElement Parse(XElement source)
        {
            var target = new ImageElement();
            this._positionParser.Parse(source, target);
            this._sizeParser.Parse(source, target);
            target.Source = this.ParseSource(source);

            return target;
        }

        /// <summary>
        /// Returns the source attribute's text as written, or null when the resolver finds no such
        /// attribute, so an image element without it keeps a null Source.
        /// </summary>
        private string ParseSource(XElement source)
        {
            var attribute = this._attributeResolver.Resolve(source, "source");

            if (attribute != null)
            {
                return attribute.Value;
            }

            return null;
        }
    }
}
