/*
 * Finds an attribute by case-insensitive name; null if absent, InvalidOperationException if
 * several match.
 */
using System.Linq;
using System.Xml.Linq;

namespace Ralvaro.Platform.Drawing.Template.Parsing {
    internal class AttributeResolver {
        public XAttribute Resolve(XElement element, string name) {
            return element.Attributes().SingleOrDefault(x => x.Name.LocalName.ToLower() == name.ToLower());
        }
    }
}
