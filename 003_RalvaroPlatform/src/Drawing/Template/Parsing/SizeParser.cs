/*
 * Fills an ISize from an element's size, width and height attributes, matched case-insensitively
 * and parsed as integers.
 */
using System;
using System.Collections.Generic;
using System.Xml.Linq;
using Ralvaro.Platform.Drawing.Template.Parsing.Attribute;

namespace Ralvaro.Platform.Drawing.Template.Parsing {
    internal class SizeParser {
        private readonly IDictionary<string, Action<XAttribute, ISize>> _mapping;
        private readonly IntegerAttributeParser _parser;

        public SizeParser() {
            this._mapping = new Dictionary<string, Action<XAttribute, ISize>> {
                { "size", this.ParseSize },
                { "width", this.ParseWidth },
                { "height", this.ParseHeight }
            };

            this._parser = new IntegerAttributeParser();
        }

        public void Parse(XElement source, ISize result) {
            // Attributes apply in document order and each keeps the other dimension from the
            // current Size, so the last one wins: size 10 and 20 followed by width 30 gives 30 by
            // 20, while width 30 followed by size gives 10 by 20.
            foreach (XAttribute attribute in source.Attributes()) {
                string name = attribute.Name.LocalName.ToLower();

                if (this._mapping.ContainsKey(name)) {
                    this._mapping[name].Invoke(attribute, result);
                }
            }
        }

        private void ParseSize(XAttribute source, ISize result) {
            // Requests exactly two integers, width then height.
            IList<int> values = this._parser.Parse(source, 2);

            // A null parse result leaves Size unchanged.
            if (values != null) {
                result.Size = new System.Drawing.Size(values[0], values[1]);
            }
        }

        private void ParseWidth(XAttribute source, ISize result) {
            IList<int> values = this._parser.Parse(source, 1);

            if (values != null) {
                result.Size = new System.Drawing.Size(values[0], result.Size.Height);
            }
        }

        private void ParseHeight(XAttribute source, ISize result) {
            IList<int> values = this._parser.Parse(source, 1);

            if (values != null) {
                result.Size = new System.Drawing.Size(result.Size.Width, values[0]);
            }
        }
    }
}
