/*
 * Turns a document template and an entity into a PDF. DocumentComposer first lays the template out
 * into pages of text, lines, rectangles and images. Each laid-out page is then painted onto its
 * own new PdfSharp page. Every coordinate and size is multiplied by Scale on the way. The static
 * constructor installs a font resolver before any instance draws text, unless one is already set.
 */
using Ralvaro.Model;
using Ralvaro.Platform.Database;
using Ralvaro.Platform.Text;
using Ralvaro.Platform.Text.Resolve;
using PdfSharp.Drawing;
using PdfSharp.Fonts;
using PdfSharp.Pdf;
using System.Drawing;
using System.IO;
using Context = Ralvaro.Platform.Database.Context;

namespace Ralvaro.Platform.Drawing
{
    public class PdfDocumentComposer
    {
        /// <summary>
        /// Multiplies every layout position and size before drawing. For example, a position of 100
        /// becomes 72 on the PDF page. Pen widths are not multiplied.
        /// </summary>
        private const float Scale = 0.72f;

        private readonly Context _context;
        private readonly DocumentComposer _documentComposer;

        static PdfDocumentComposer()
        {
            // Fonts come through the resolver; a resolver set by the program itself is kept.
            if (GlobalFontSettings.FontResolver == null)
            {
                GlobalFontSettings.FontResolver = new PdfFontResolver();
            }
        }

        public PdfDocumentComposer(Context context, ICollectionResolver collectionResolver, ITextResolver textResolver)
        {
            _context = context;
            _documentComposer = new DocumentComposer(context, collectionResolver, textResolver);
        }

        public PdfDocument Compose(IExportable entity, DocumentTemplate template)
        {
            var document = new PdfDocument();
            // The whole template is laid out before drawing starts. Laid-out pages become PDF
            // pages one to one and in the same order.
            foreach (var page in _documentComposer.Compose(template.Content, entity).PageList)
            {
                DrawPage(page, document.AddPage());
            }
            return document;
        }

        private void DrawPage(Page source, PdfPage result)
        {
            // Elements are painted by kind, not by their order in the layout: text first, then
            // lines, rectangles and images. Later kinds cover earlier ones where they overlap.
            var graphics = XGraphics.FromPdfPage(result);
            foreach (var text in source.Text)
            {
                DrawText(text, graphics);
            }
            foreach (var line in source.Line)
            {
                DrawLine(line, graphics);
            }
            foreach (var rectangle in source.Rectangle)
            {
                DrawRectangle(rectangle, graphics);
            }
            foreach (var image in source.Image)
            {
                DrawImage(image, graphics);
            }
        }

        private void DrawImage(Image source, XGraphics graphics)
        {
            var memory = new MemoryStream();
            // The image is re-encoded in its own format into memory, and the stream is rewound so
            // XImage reads it from the start.
            source.Value.Save(memory, source.Value.RawFormat);
            memory.Position = 0;
            graphics.DrawImage(
                XImage.FromStream(memory),
                source.Position.X * Scale,
                source.Position.Y * Scale,
                source.Size.Width * Scale,
                source.Size.Height * Scale
            );
        }

        private void DrawRectangle(Rectangle source, XGraphics graphics)
        {
            // The border is always black, and its width is used unscaled.
            var pen = new XPen(XColor.FromKnownColor(XKnownColor.Black), source.BorderWidth);
            var rect = new XRect(
                source.Position.X * Scale,
                source.Position.Y * Scale,
                source.Size.Width * Scale,
                source.Size.Height * Scale
            );
            graphics.DrawRectangle(pen, rect);
        }

        private void DrawText(Text source, XGraphics graphics)
        {
            // Style and alignment are cast by numeric value, so the source enum values must match
            // PdfSharp's.
            var font = new XFont(
                source.Font.FontFamily.Name,
                source.Font.Size,
                (XFontStyleEx)source.Font.Style,
                XPdfFontOptions.UnicodeDefault
            );
            var format = new XStringFormat()
            {
                Alignment = (XStringAlignment)source.Alignment
            };
            var position = new XPoint(source.Position.X * Scale, source.Position.Y * Scale);
            // A positive width clips the text. Characters are dropped from the end, one per
            // measurement, until the text fits in Width times Scale; for example, Width 100 allows
            // 72. If nothing fits, an empty string is drawn. The box height is the measured height
            // of the text that is kept.
            if (source.Width > 0)
            {
                var value = source.Value;
                var size = graphics.MeasureString(source.Value, font, format);
                while (size.Width > source.Width * Scale && value.Length > 0)
                {
                    value = value.Substring(0, value.Length - 1);
                    size = graphics.MeasureString(value, font, format);
                }
                var layout = new XRect(position, new XSize(source.Width * Scale, size.Height));
                graphics.DrawString(value, font, XBrushes.Black, layout, format);
            }
            else
            {
                // A width of zero or less draws the full text from the point, uncut.
                graphics.DrawString(source.Value, font, XBrushes.Black, position, format);
            }
        }

        private void DrawLine(Line source, XGraphics graphics)
        {
            var pen = new XPen(XColor.FromKnownColor(XKnownColor.Black), source.Width);
            graphics.DrawLine(
                pen,
                new XPoint(source.Start.X * Scale, source.Start.Y * Scale),
                new XPoint(source.End.X * Scale, source.End.Y * Scale)
            );
        }
    }
}
