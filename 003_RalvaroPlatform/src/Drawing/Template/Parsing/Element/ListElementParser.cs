/*
 * Builds a ListElement from a list XML element by first letting the font and position parsers
 * write into it, then reading its child elements. Rows under body become items, header, footer and
 * style are optional direct children, and template is looked up inside body. Body rows are linked
 * back to the new list after they are parsed. Source and width come from attributes, with width
 * left null when absent. Rows are filtered here by lower-cased local name, while the other
 * children are found through ElementResolver.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Xml.Linq;

using Ralvaro.Platform.Drawing.Template.Elements;
using Ralvaro.Platform.Drawing.Template.Parsing.Attribute;
using Ralvaro.Platform.Drawing.Template.Parsing.Element.List;

namespace Ralvaro.Platform.Drawing.Template.Parsing.Element
{
    internal class ListElementParser : IElementParser<ListElement>
    {
        private readonly AttributeResolver _attributeResolver;
        private readonly ElementResolver _elementResolver;
        private readonly StringAttributeResolver _stringResolver;
        private readonly IntegerAttributeParser _integerParser;
        private readonly FontParser _fontParser;
        private readonly PositionParser _positionParser;
        private readonly ItemElementParser _itemParser;
        private readonly StyleElementParser _styleParser;

        public ListElementParser()
        {
            this._attributeResolver = new AttributeResolver();
            this._elementResolver = new ElementResolver();
            this._stringResolver = new StringAttributeResolver();
            this._integerParser = new IntegerAttributeParser();
            this._fontParser = new FontParser();
            this._positionParser = new PositionParser();
            this._itemParser = new ItemElementParser();
            this._styleParser = new StyleElementParser();
        }

        public ListElement Parse(XElement source)
        {
            var target = new ListElement();
            this._fontParser.Parse(source, target);
            this._positionParser.Parse(source, target);
            target.ItemList = this.ParseItemList(source);

            // Each item's Parent is pointed at this list after the item parser has run, so this
            // back-reference replaces whatever the item's own parent parsing produced; header,
            // footer and template items do not get it here.
            foreach (var item in target.ItemList)
            {
                item.Parent = target;
            }

            target.Header = this.ParseHeader(source);
            target.Footer = this.ParseFooter(source);
            target.Template = this.ParseTemplate(source);
            target.Style = this.ParseStyle(source);
            target.Source = this._stringResolver.Resolve(source, "source");
            target.Width = this.ParseWidth(source);

            return target;
        }

        private IList<ListItemElement> ParseItemList(XElement source)
        {
            var result = new List<ListItemElement>();
            // The body element is required, since its children are enumerated without a null
            // check. Only direct children named row in any letter case are taken, in document
            // order, and an empty body gives an empty item list.
            var body = this._elementResolver.Resolve(source, "body");
            var rows = body.Elements().Where(x => x.Name.LocalName.ToLower() == "row");

            foreach (var row in rows)
            {
                result.Add(this._itemParser.Parse(row));
            }

            return result;
        }

        private ListItemElement ParseHeader(XElement source)
        {
            var header = this._elementResolver.Resolve(source, "header");

            if (header != null)
            {
                return this._itemParser.Parse(header);
            }

            return null;
        }

        private ListItemElement ParseFooter(XElement source)
        {
            var footer = this._elementResolver.Resolve(source, "footer");

            if (footer != null)
            {
                return this._itemParser.Parse(footer);
            }

            return null;
        }

        private ListItemElement ParseTemplate(XElement source)
        {
            var body = this._elementResolver.Resolve(source, "body");
            // The template row lives inside body rather than beside header and footer, and it is
            // not added to the item list because only row children are.
            var template = this._elementResolver.Resolve(body, "template");

            if (template != null)
            {
                return this._itemParser.Parse(template);
            }

            return null;
        }
        
        private ListStyleElement ParseStyle(XElement source)
        {
            var style = this._elementResolver.Resolve(source, "style");

            if (style != null)
            {
                return this._styleParser.Parse(style);
            }

            return null;
        }

        /// <summary>
        /// Returns null, not zero, when there is no width attribute, so an unset width can be told
        /// from an explicit one; otherwise the first value from the integer parser is used.
        /// </summary>
        private int? ParseWidth(XElement source)
        {
            var attribute = this._attributeResolver.Resolve(source, "width");

            if (attribute != null)
            {
                return this._integerParser.Parse(attribute, 1).First();
            }

            return null;
        }
    }
}
