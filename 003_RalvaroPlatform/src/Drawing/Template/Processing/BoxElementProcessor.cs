/*
 * Draws a box node onto a page when its condition allows it. Its children go through a
 * ParentNodeProcessor, and a positive border width also adds a Rectangle with the box's size at
 * the resolved position. The node must be a BoxElement, since it is cast without a check. A null
 * condition, or one without ISNOTEMPTY(...), leaves the box visible.
 */
using Ralvaro.Model;
using Ralvaro.Platform.Drawing.Template.Elements;
using System.Text.RegularExpressions;

namespace Ralvaro.Platform.Drawing.Template.Processing
{
    internal class BoxElementProcessor : IElementProcessor
    {
        /// <summary>
        /// The pattern is unanchored and case-sensitive, so it can match anywhere in the condition.
        /// Because .+ is greedy, spaces before the closing parenthesis stay in the capture.
        /// </summary>
        private const string _isNotEmptyPattern = @"ISNOTEMPTY\( *(?<source>.+) *\)";

        private readonly ICollectionResolver _collectionResolver;
        private readonly IImageResolver _imageResolver;
        private readonly PositionResolver _positionResolver;
        private readonly ITextResolver _textResolver;
        private ParentNodeProcessor _parentProcessor;

        public BoxElementProcessor(ICollectionResolver collectionResolver, ITextResolver textResolver, IImageResolver imageResolver)
        {
            _collectionResolver = collectionResolver;
            _imageResolver = imageResolver;
            _textResolver = textResolver;

            _positionResolver = new PositionResolver();
        }

        public void Process(INode source, IExportable entity, Page result)
        {
            _parentProcessor = new ParentNodeProcessor(_collectionResolver, _textResolver, _imageResolver);

            if (IsVisible(source, entity))
            {
                _parentProcessor.Process(source, entity, result);

                var borderWidth = ((BoxElement)source).BorderWidth;

                if (borderWidth > 0)
                {
                    var item = new Rectangle
                    {
                        Position = _positionResolver.Resolve(source),
                        Size = ((BoxElement)source).Size,
                        BorderWidth = borderWidth,
                    };

                    result.Rectangle.Add(item);
                }
            }
        }

        private bool IsVisible(INode source, IExportable entity)
        {
            var condition = ((BoxElement)source).Condition;

            if (condition != null)
            {
                var match = Regex.Match(condition, _isNotEmptyPattern);

                if (match.Success)
                {
                    // The capture is wrapped in brackets to form an expression for the text
                    // resolver. ISNOTEMPTY(Phone) asks for [Phone], and a null or empty result
                    // hides the box.
                    var name = "[" + match.Groups["source"].Captures[0].Value + "]";
                    var value = _textResolver.Resolve(name, entity);

                    return !string.IsNullOrEmpty(value);
                }
            }

            return true;
        }
    }
}
