/*
 * Returns the first child element whose name matches case-insensitively, or null when none does.
 */
using System.Linq;
using System.Xml.Linq;

namespace Ralvaro.Platform.Drawing.Template.Parsing {
    internal class ElementResolver {
        public XElement Resolve(XElement element, string name) {
            return element.Elements().FirstOrDefault(x => x.Name.LocalName.ToLower() == name.ToLower());
        }
    }
}
