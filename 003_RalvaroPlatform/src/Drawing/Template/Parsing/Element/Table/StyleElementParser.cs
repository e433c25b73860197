/*
 * Reads a table style element into a TableStyleElement by looking at each direct child named line.
 * Its type and orientation attributes pick which border or separator property receives the parsed
 * line. The pairs are held in a dictionary of setter actions, so adding a placement means adding
 * one entry.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Xml.Linq;

using Ralvaro.Platform.Drawing.Template.Elements;
using Ralvaro.Platform.Drawing.Template.Parsing.Attribute;

namespace Ralvaro.Platform.Drawing.Template.Parsing.Element.Table
{
    internal class StyleElementParser : IElementParser<TableStyleElement>
    {
        private readonly LineElementParser _lineParser;
        private readonly StringAttributeResolver _stringResolver;
        /// <summary>
        /// Keys are (type, orientation) pairs of strings; each value assigns a TableLineElement to
        /// one property of the style.
        /// </summary>
        private readonly IDictionary<Tuple<string, string>, Action<TableStyleElement, TableLineElement>> _mapping;

        public StyleElementParser()
        {
            this._lineParser = new LineElementParser();
            this._stringResolver = new StringAttributeResolver();
            this._mapping = new Dictionary<Tuple<string, string>, Action<TableStyleElement, TableLineElement>>()
            {
                { new Tuple<string, string>("border", "top"), (x, y) => x.TopBorder = y },
                { new Tuple<string, string>("border", "left"), (x, y) => x.LeftBorder = y },
                { new Tuple<string, string>("border", "right"), (x, y) => x.RightBorder = y },
                { new Tuple<string, string>("border", "bottom"), (x, y) => x.BottomBorder = y },

                { new Tuple<string, string>("separator", "horizontal"), (x, y) => x.HorizontalSeparator = y },
                { new Tuple<string, string>("separator", "vertical"), (x, y) => x.VerticalSeparator = y },
                { new Tuple<string, string>("separator", "header"), (x, y) => x.HeaderSeparator = y },
                { new Tuple<string, string>("separator", "footer"), (x, y) => x.FooterSeparator = y }
            };
        }

        public TableStyleElement Parse(XElement source)
        {
            var target = new TableStyleElement();
            var lines = source.Elements().Where(x => x.Name.LocalName.ToLower() == "line");

            foreach (var line in lines)
            {
                var type = this._stringResolver.Resolve(line, "type");
                var orientation = this._stringResolver.Resolve(line, "orientation");
                // The attribute values are compared with ordinary string equality, which is
                // case-sensitive, unlike the lower-cased element names, and a pair with no entry
                // skips the line. For example, type border with orientation top sets TopBorder. A
                // later line with the same pair replaces an earlier one.
                var key = this._mapping.Keys.SingleOrDefault(x => x.Item1 == type && x.Item2 == orientation);

                if (key != null)
                {
                    var element = this._lineParser.Parse(line);
                    this._mapping[key].Invoke(target, element);
                }
            }

            return target;
        }
    }
}
