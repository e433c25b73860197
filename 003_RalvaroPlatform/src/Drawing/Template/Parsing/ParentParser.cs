/*
 * Builds the child nodes of a template container from its XML child elements, dispatching on the
 * lower-cased element name to the matching element parser and linking each result back to its
 * parent.
 */
using Ralvaro.Platform.Drawing.Template.Parsing.Element;
using System;
using System.Collections.Generic;
using System.Xml.Linq;

namespace Ralvaro.Platform.Drawing.Template.Parsing {
    internal class ParentParser {
        private readonly ImageElementParser _imageParser;
        private readonly LineElementParser _lineParser;
        private readonly TableElementParser _tableParser;
        private readonly TextElementParser _textParser;

        private BoxElementParser _boxParser;
        private ListElementParser _listParser;

        private readonly IDictionary<string, Func<XElement, IChildNode>> _mapping;

        public ParentParser() {
            this._imageParser = new ImageElementParser();
            this._lineParser = new LineElementParser();
            this._tableParser = new TableElementParser();
            this._textParser = new TextElementParser();

            // The lambdas read the box and list parser fields when invoked, not when the
            // dictionary is built, so they use the instances the latest Parse call created.
            this._mapping = new Dictionary<string, Func<XElement, IChildNode>> {
                { "box", x => this._boxParser.Parse(x) },
                { "image", x => this._imageParser.Parse(x) },
                { "line", x => this._lineParser.Parse(x) },
                { "list", x => this._listParser.Parse(x) },
                { "table", x => this._tableParser.Parse(x) },
                { "text", x => this._textParser.Parse(x) }
            };
        }

        public void Parse(XElement source, IParentNode result) {
            this._boxParser = new BoxElementParser();
            this._listParser = new ListElementParser();

            // Replaces any existing child list; elements whose names are not in the mapping are
            // skipped without error.
            result.ChildList = new List<IChildNode>();

            foreach (XElement element in source.Elements()) {
                string name = element.Name.LocalName.ToLower();

                if (this._mapping.ContainsKey(name)) {
                    IChildNode node = this._mapping[name].Invoke(element);
                    node.Parent = result;
                    result.ChildList.Add(node);
                }
            }
        }
    }
}
