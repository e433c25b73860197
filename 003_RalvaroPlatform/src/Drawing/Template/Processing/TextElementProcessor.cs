/*
 * Draws one text element. Its value is resolved against the exported entity, and when a value
 * comes back a page Text is added with the element's alignment, its resolved font, its absolute
 * position and a width bounded by its parent.
 */
using System;
using Ralvaro.Model;
using Ralvaro.Platform.Drawing.Template.Elements;

namespace Ralvaro.Platform.Drawing.Template.Processing
{
    class TextElementProcessor
    {
        private readonly FontResolver _fontResolver;
        private readonly PositionResolver _positionResolver;
        private readonly ITextResolver _textResolver;

        public TextElementProcessor(ITextResolver textResolver)
        {
            _fontResolver = new FontResolver();
            _positionResolver = new PositionResolver();
            _textResolver = textResolver;
        }

        public void Process(TextElement source, IExportable entity, Page result)
        {
            string value = _textResolver.Resolve(source.Value, entity);
            // A null value draws nothing, but an empty string still adds a Text.
            if (value != null)
            {
                Text text = new Text
                {
                    Alignment = source.Align,
                    Font = _fontResolver.Resolve(source),
                    Position = _positionResolver.Resolve(source),
                    Value = value,
                    Width = GetWidth(source)
                };

                result.Text.Add(text);
            }
        }

        /// <summary>
        /// If the parent has a positive width, a Width of 0 fills to the parent's right edge and
        /// any other Width is capped there. With a parent of 300 and an X of 40, a Width of 0 or
        /// 400 gives 260, and a Width of 100 gives 100. Without such a parent, the element's own
        /// Width is used unchanged.
        /// </summary>
        private static int GetWidth(TextElement source)
        {
            if (source.Parent is ISize)
            {
                if ((source.Parent as ISize).Size.Width > 0)
                {
                    if (source.Width == 0)
                    {
                        return (source.Parent as ISize).Size.Width - source.Position.X;
                    }
                    else
                    {
                        return Math.Min(source.Width, (source.Parent as ISize).Size.Width - source.Position.X);
                    }
                }
            }
            return source.Width;
        }
    }
}
