/*
 * Maps an element's align attribute to a StringAlignment, using Near for anything unrecognized.
 */
using System.Collections.Generic;
using System.Drawing;
using System.Xml.Linq;

namespace Ralvaro.Platform.Drawing.Template.Parsing.Attribute
{
    internal class AlignAttributeResolver
    {
        private readonly StringAttributeResolver _resolver;
        private readonly IDictionary<string, StringAlignment> _mapping;

        public AlignAttributeResolver()
        {
            _resolver = new StringAttributeResolver();
            // Keys are matched case-sensitively, and only left and right are listed.
            _mapping = new Dictionary<string, StringAlignment>
            {
                {"left", StringAlignment.Near},
                {"right", StringAlignment.Far},
            };
        }

        public StringAlignment Resolve(XElement source)
        {
            var name = _resolver.Resolve(source, "align");

            if(_mapping.ContainsKey(name))
            {
                return _mapping[name];
            }

            // A missing attribute resolves to an empty string, which misses the mapping and lands
            // here, as does an unknown word such as "Left" or "center".
            return StringAlignment.Near;
        }
    }
}
