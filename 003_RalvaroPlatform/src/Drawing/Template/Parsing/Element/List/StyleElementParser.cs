/*
 * Builds a ListStyleElement from the line children of a style element. Each line's type and
 * orientation attributes pick, through a table of seven setter actions, which border or separator
 * property receives the line parsed by LineElementParser. Lines with an unknown pair are skipped.
 * When two lines share a pair, the later one overwrites the earlier.
 */
using Ralvaro.Platform.Drawing.Template.Elements;
using Ralvaro.Platform.Drawing.Template.Parsing.Attribute;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Xml.Linq;

namespace Ralvaro.Platform.Drawing.Template.Parsing.Element.List
{
    internal class StyleElementParser : IElementParser<ListStyleElement>
    {
        private readonly LineElementParser _lineParser;
        private readonly StringAttributeResolver _stringResolver;
        /// <summary>
        /// Keyed by (type, orientation). Tuple compares by value, so keys are distinct and the
        /// SingleOrDefault lookup below finds at most one.
        /// </summary>
        private readonly IDictionary<Tuple<string, string>, Action<ListStyleElement, ListLineElement>> _mapping;

        public StyleElementParser()
        {
            _lineParser = new LineElementParser();
            _stringResolver = new StringAttributeResolver();
            _mapping = new Dictionary<Tuple<string, string>, Action<ListStyleElement, ListLineElement>>
            {
                {new Tuple<string, string>("border", "top"       ), (x, y) => x.TopBorder = y},
                {new Tuple<string, string>("border", "left"      ), (x, y) => x.LeftBorder = y},
                {new Tuple<string, string>("border", "right"     ), (x, y) => x.RightBorder = y},
                {new Tuple<string, string>("border", "bottom"    ), (x, y) => x.BottomBorder = y},
                {new Tuple<string, string>("separator", "header"  ), (x, y) => x.HeaderSeparator = y},
                {new Tuple<string, string>("separator", "footer"  ), (x, y) => x.FooterSeparator = y},
                {new Tuple<string, string>("separator", "horizontal"  ), (x, y) => x.HorizontalSeparator = y},
            };
        }

        public ListStyleElement Parse(XElement source)
        {
            var result = new ListStyleElement();

            // Element names match case-insensitively, so Line or LINE both count. The type and
            // orientation values, however, are compared case-sensitively against the lowercase
            // keys.
            var lineList = source.Elements().Where(x => x.Name.LocalName.ToLower() == "line");

            foreach (var line in lineList)
            {
                var type = _stringResolver.Resolve(line, "type");
                var orientation = _stringResolver.Resolve(line, "orientation");

                // A missing attribute resolves to an empty string, which matches no key, so that
                // line is ignored.
                var key = _mapping.Keys.SingleOrDefault(x => x.Item1 == type && x.Item2 == orientation);

                if (key != null)
                {
                    var lineElement = _lineParser.Parse(line);

                    _mapping[key](result, lineElement);
                }
            }

            return result;
        }
    }
}
