/*
 * Draws a list element onto a page as a vertical stack of header, items and footer, each placed
 * directly below the previous one by its height, with optional border and separator lines. Process
 * resolves the list's font, absolute position and width, then walks down the stack with a left and
 * a right point that are offset by each section's height. ProcessBody takes those points by ref so
 * that the item offsets carry back to Process. Item children are laid out by ProcessBox,
 * ProcessLine and ProcessText or by a TableElementProcessor, and all of them append to the shared
 * Page. The left and right borders come last, because the list's bottom is only known once every
 * height has been added.
 */
using System.Drawing;
using Ralvaro.Model;
using Ralvaro.Platform.Drawing.Template.Elements;
using System.Linq;

namespace Ralvaro.Platform.Drawing.Template.Processing
{
    class ListElementProcessor
    {
        private readonly FontResolver _fontResolver;
        private readonly PositionResolver _positionResolver;
        private readonly BoxElementProcessor boxElementProcessor;
        private readonly TableElementProcessor tableElementProcessor;

        public ListElementProcessor(ICollectionResolver collectionResolver, ITextResolver textResolver, IImageResolver imageResolver)
        {
            _fontResolver = new FontResolver();
            _positionResolver = new PositionResolver();
            boxElementProcessor = new BoxElementProcessor(collectionResolver, textResolver, imageResolver);
            tableElementProcessor = new TableElementProcessor();
        }
        
        /// <summary>
        /// Example: position (10,20), width 200, header height 30, two items of 15 and a footer of
        /// 25. This gives a top line at y 20, the header separator at 50, an item separator at 65,
        /// the footer separator at 80 and the bottom line at 105. The vertical borders run from y
        /// 20 to 105 at x 10 and x 210.
        /// </summary>
        public void Process(ListElement source, Page result)
        {
            Font font = _fontResolver.Resolve(source);
            Point position = _positionResolver.Resolve(source);
            // Width comes from ResolveWidth; a result of 0 makes every horizontal line
            // zero-length.
            Point topRightPoint = new Point(position.X + ResolveWidth(source), position.Y);

            // Point is a struct, so these are copies. Offsetting them never moves position or
            // topRightPoint, which the vertical borders need as their top ends.
            Point leftPoint = position;
            Point rightPoint = topRightPoint;

            // With no Style, every line is drawn at width 1. With a Style, a null entry suppresses
            // that line and a set entry supplies its width.
            if (HasTopBorder(source))
            {
                result.Line.Add(new Line
                {
                    Start = leftPoint,
                    End = rightPoint,
                    Width = source.Style != null ? source.Style.TopBorder.Width : 1
                });
            }

            if (source.Header != null)
            {
                ProcessItem(source.Header, leftPoint, font, result);
                // Height must be set, because reading Value of an empty nullable throws
                // InvalidOperationException.
                leftPoint.Offset(0, source.Header.Height.Value);
                rightPoint.Offset(0, source.Header.Height.Value);

                if (HasHeaderSeparator(source))
                {
                    result.Line.Add(new Line
                    {
                        Start = leftPoint,
                        End = rightPoint,
                        Width = source.Style != null ? source.Style.HeaderSeparator.Width : 1
                    });
                }
            }

            ProcessBody(source, ref leftPoint, ref rightPoint, font, result);

            // The footer separator is drawn before the footer, so it lies on the footer's top
            // edge, at the y where the last item ended.
            if (source.Footer != null)
            {
                if (HasFooterSeparator(source))
                {
                    result.Line.Add(new Line
                    {
                        Start = leftPoint,
                        End = rightPoint,
                        Width = source.Style != null ? source.Style.FooterSeparator.Width : 1
                    });
                }

                ProcessItem(source.Footer, leftPoint, font, result);
                leftPoint.Offset(0, source.Footer.Height.Value);
                rightPoint.Offset(0, source.Footer.Height.Value);
            }

            if (HasBottomBorder(source))
            {
                result.Line.Add(new Line
                {
                    Start = leftPoint,
                    End = rightPoint,
                    Width = source.Style != null ? source.Style.BottomBorder.Width : 1
                });
            }

            // Both points now sit on the list's bottom edge, after all header, item and footer
            // heights have been added.
            Point bottomLeft = leftPoint;
            
            Point bottomRight = rightPoint;

            if (HasLeftBorder(source))
            {
                result.Line.Add(new Line
                {
                    Start = position,
                    End = bottomLeft,
                    Width = source.Style != null ? source.Style.LeftBorder.Width : 1
                });
            }

            if (HasRightBorder(source))
            {
                result.Line.Add(new Line
                {
                    Start = topRightPoint,
                    End = bottomRight,
                    Width = source.Style != null ? source.Style.RightBorder.Width : 1
                });
            }
        }

        private bool HasTopBorder(ListElement source)
        {
            return source.Style == null || source.Style.TopBorder != null;
        }

        private bool HasBottomBorder(ListElement source)
        {
            return source.Style == null || source.Style.BottomBorder != null;
        }

        private bool HasLeftBorder(ListElement source)
        {
            return source.Style == null || source.Style.LeftBorder != null;
        }

        private bool HasRightBorder(ListElement source)
        {
            return source.Style == null || source.Style.RightBorder != null;
        }

        private bool HasHeaderSeparator(ListElement source)
        {
            return source.Style == null || source.Style.HeaderSeparator != null;
        }

        private bool HasHorizontalSeparator(ListElement source)
        {
            return source.Style == null || source.Style.HorizontalSeparator != null;
        }

        private bool HasFooterSeparator(ListElement source)
        {
            return source.Style == null || source.Style.FooterSeparator != null;
        }

        /// <summary>
        /// Each item is drawn at leftPoint, then both points move down by its height. Separators go
        /// only between items. An empty ItemList draws nothing, leaves the points unchanged and
        /// never reaches the Last call.
        /// </summary>
        private void ProcessBody(ListElement source, ref Point leftPoint, ref Point rightPoint, Font font, Page result)
        {
            foreach (ListItemElement item in source.ItemList)
            {
                ProcessItem(item, leftPoint, font, result);
                leftPoint.Offset(0, item.Height.Value);
                rightPoint.Offset(0, item.Height.Value);

                if (item != source.ItemList.Last() && HasHorizontalSeparator(source))
                {
                    result.Line.Add(new Line
                    {
                        Start = leftPoint,
                        End = rightPoint,
                        Width = source.Style != null ? source.Style.HorizontalSeparator.Width : 1
                    });
                }
            }
        }

        /// <summary>
        /// Draws a rectangle at the given position only when BorderWidth is above zero. It then
        /// draws only the box's TextElement children, each placed relative to the box position with
        /// the item's font as fallback; other child types are ignored.
        /// </summary>
        private void ProcessBox(BoxElement source, Point position, Font font, Page result)
        {
            int borderWidth = source.BorderWidth;
            if (borderWidth > 0)
            {
                Rectangle rectangle = new Rectangle
                {
                    Position = position,
                    Size = source.Size,
                    BorderWidth = borderWidth
                };

                result.Rectangle.Add(rectangle);
            }

            foreach (IChildNode node in source.ChildList)
            {
                if (node is TextElement)
                {
                    ProcessText(node as TextElement, position, font, result);
                }
            }
        }

        /// <summary>
        /// Builds the item's font by taking family, size and weight each from the item when set,
        /// and from the list font otherwise. position is a copy, so the offsets below affect only
        /// later children of this item. A BoxElement pushes the following children down by its
        /// height, while lines, texts and tables are placed at the current position without moving
        /// it. Tables receive this absolute position rather than resolving their own.
        /// </summary>
        private void ProcessItem(ListItemElement source, Point position, Font font, Page result)
        {
            FontFamily fontFamily = source.FontFamily ?? font.FontFamily;
            float fontSize = source.FontSize ?? font.Size;
            FontStyle fontWeight = source.FontWeight ?? font.Style;

            font = new Font(fontFamily, fontSize, fontWeight);

            foreach (IChildNode node in source.ChildList)
            {
                if (node is BoxElement)
                {
                    ProcessBox((node as BoxElement), position, font, result);
                    position.Offset(0, ((node as BoxElement).Size.Height));
                }

                if (node is LineElement)
                {
                    ProcessLine((node as LineElement), position, font, result);
                }

                if (node is TextElement)
                {
                    ProcessText((node as TextElement), position, font, result);
                }

                if (node is TableElement)
                {
                    tableElementProcessor.Process((node as TableElement), position, result);
                }
            }
        }

        /// <summary>
        /// Start and End are relative to the item, so both are shifted by the item's position. For
        /// example, a start of (5,0) in an item at (10,50) becomes (15,50).
        /// </summary>
        private void ProcessLine(LineElement source, Point position, Font font, Page result)
        {
            Point start = source.Start;
            Point end = source.End;

            start.Offset(position);
            end.Offset(position);

            Line line = new Line
            {
                Start = start,
                End = end,
                Width = source.Width
            };

            result.Line.Add(line);
        }

        /// <summary>
        /// The text's own Position is added to the passed-in position. Value is copied as it is,
        /// without going through any text resolver.
        /// </summary>
        private void ProcessText(TextElement source, Point position, Font font, Page result)
        {
            FontFamily fontFamily = source.FontFamily ?? font.FontFamily;
            float fontSize = source.FontSize ?? font.Size;
            FontStyle fontWeight = source.FontWeight ?? font.Style;

            font = new Font(fontFamily, fontSize, fontWeight);

            position.Offset(source.Position);

            Text text = new Text
            {
                Alignment = source.Align,
                Font = font,
                Position = position,
                Value = source.Value,
                Width = source.Width
            };

            result.Text.Add(text);
        }

        /// <summary>
        /// An explicit Width wins. Otherwise the list fills its sized parent from its own X to the
        /// parent's right edge, so a parent width of 500 and an X of 20 give 480. With neither, the
        /// width is 0.
        /// </summary>
        private int ResolveWidth(ListElement source)
        {
            if (source.Width.HasValue)
            {
                return source.Width.Value;
            }

            if (source.Parent != null && source.Parent is ISize)
            {
                return (source.Parent as ISize).Size.Width - source.Position.X;
            }

            return 0;
        }
    }
}
