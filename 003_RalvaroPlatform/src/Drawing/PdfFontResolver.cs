using PdfSharp.Fonts;
using System.Collections.Generic;
using System.IO;

namespace Ralvaro.Platform.Drawing
{
    /// <summary>
    /// Gives PDFsharp the DejaVu fonts Debian installs (fonts-dejavu-core): a family name with
    /// "Mono" or "Courier" gets DejaVu Sans Mono, one with "Serif" (and not "Sans") or "Times"
    /// DejaVu Serif, any other DejaVu Sans. Bold has its own file; italic is simulated.
    /// </summary>
    internal class PdfFontResolver : IFontResolver
    {
        private const string FontDirectory = "/usr/share/fonts/truetype/dejavu";

        private readonly Dictionary<string, byte[]> cache = new Dictionary<string, byte[]>();

        public FontResolverInfo ResolveTypeface(string familyName, bool bold, bool italic)
        {
            var name = familyName.ToLowerInvariant();
            var face = name.Contains("mono") || name.Contains("courier") ? "DejaVuSansMono"
                : (name.Contains("serif") && !name.Contains("sans")) || name.Contains("times") ? "DejaVuSerif"
                : "DejaVuSans";

            return new FontResolverInfo(bold ? face + "-Bold" : face, false, italic);
        }

        public byte[] GetFont(string faceName)
        {
            lock (cache)
            {
                if (!cache.TryGetValue(faceName, out var font))
                {
                    cache[faceName] = font = File.ReadAllBytes(Path.Combine(FontDirectory, faceName + ".ttf"));
                }
                return font;
            }
        }
    }
}
