/*
 * Parses a page XML element into a PageElement: the font, size and parent parsers fill the page
 * itself, and an optional expander child is parsed as a BoxElement and attached to the page.
 */
using System.Xml.Linq;

using Ralvaro.Platform.Drawing.Template.Elements;
using Ralvaro.Platform.Drawing.Template.Parsing.Attribute;

namespace Ralvaro.Platform.Drawing.Template.Parsing.Element
{
    internal class PageElementParser : IElementParser<PageElement>
    {
        private readonly ElementResolver _elementResolver;
        private readonly FontParser _fontParser;
        private readonly SizeParser _sizeParser;
        private readonly ParentParser _parentParser;
        private readonly BoxElementParser _boxParser;

        public PageElementParser()
        {
            this._elementResolver = new ElementResolver();
            this._fontParser = new FontParser();
            this._sizeParser = new SizeParser();
            this._parentParser = new ParentParser();
            this._boxParser = new BoxElementParser();
        }

        public PageElement Parse(XElement source)
        {
            var target = new PageElement();
            this._fontParser.Parse(source, target);
            this._sizeParser.Parse(source, target);
            this._parentParser.Parse(source, target);
            target.Expander = this.ParseExpander(source, target);

            return target;
        }

        /// <summary>
        /// The expander gets the page as its Parent after the box parser has run, so this link
        /// replaces any parent the box parser set; without an expander child the page's Expander
        /// stays null.
        /// </summary>
        private BoxElement ParseExpander(XElement source, PageElement result)
        {
            var element = this._elementResolver.Resolve(source, "expander");

            if (element != null)
            {
                var expander = this._boxParser.Parse(element);
                expander.Parent = result;

                return expander;
            }

            return null;
        }
    }
}
