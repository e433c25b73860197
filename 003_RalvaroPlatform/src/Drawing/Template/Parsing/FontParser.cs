/*
 * Applies font settings from an XML element's attributes to any IFont target. Each attribute's
 * local name is lower-cased and looked up in a table of handlers for font, fontsize and
 * fontweight; other attributes are ignored. A value that cannot be used leaves the target's
 * property unchanged instead of failing the whole parse.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Xml.Linq;

namespace Ralvaro.Platform.Drawing.Template.Parsing
{
    internal class FontParser
    {
        private readonly IDictionary<string, Action<XAttribute, IFont>> _attributeMapping;
        private readonly IDictionary<string, FontStyle> _weightMapping;

        public FontParser()
        {
            this._attributeMapping = new Dictionary<string, Action<XAttribute, IFont>>
            {
                { "font", this.ParseFontFamily },
                { "fontsize", this.ParseFontSize },
                { "fontweight", this.ParseFontWeight }
            };
            this._weightMapping = new Dictionary<string, FontStyle>
            {
                { "bold", FontStyle.Bold },
                { "italic", FontStyle.Italic },
                { "normal", FontStyle.Regular }
            };
        }

        public void Parse(XElement source, IFont result)
        {
            // Attributes are handled in document order, so Font and font on the same element both
            // reach the family handler and the later one wins.
            foreach (var attribute in source.Attributes())
            {
                var lower = attribute.Name.LocalName.ToLower();

                if (this._attributeMapping.ContainsKey(lower))
                {
                    this._attributeMapping[lower].Invoke(attribute, result);
                }
            }
        }

        private void ParseFontFamily(XAttribute source, IFont result)
        {
            try
            {
                result.FontFamily = new FontFamily(source.Value);
            }
            catch (Exception)
            {
                Console.WriteLine("FontFamily not recognized.");
            }
        }

        private void ParseFontSize(XAttribute source, IFont result)
        {
            try
            {
                // float.Parse follows the current culture's number format, so which decimal
                // separator is accepted depends on that culture.
                result.FontSize = float.Parse(source.Value);
            }
            catch (Exception)
            {
                Console.WriteLine("FontSize not recognized.");
            }
        }

        private void ParseFontWeight(XAttribute source, IFont result)
        {
            // The weight value is matched in any letter case against bold, italic and normal; any
            // other value leaves FontWeight as it was.
            var value = source.Value.ToLower();

            if (this._weightMapping.ContainsKey(value))
            {
                result.FontWeight = this._weightMapping[value];
            }
        }
    }
}
