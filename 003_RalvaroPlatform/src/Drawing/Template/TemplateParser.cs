/*
 * Checks that the XML root is named page, ignoring case, and hands it to the page element parser;
 * any other root throws FormatException.
 */
using Ralvaro.Platform.Drawing.Template.Elements;
using Ralvaro.Platform.Drawing.Template.Parsing.Element;
using System;
using System.Xml.Linq;

namespace Ralvaro.Platform.Drawing.Template {
    internal class TemplateParser {
        private readonly PageElementParser _parser;

        public TemplateParser() {
            this._parser = new PageElementParser();
        }

        public PageElement Parse(XDocument document) {
            if (document.Root.Name.LocalName.ToLower() != "page") {
                throw new FormatException();
            }

            return this._parser.Parse(document.Root);
        }
    }
}
