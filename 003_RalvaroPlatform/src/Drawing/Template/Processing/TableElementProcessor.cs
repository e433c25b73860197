/*
 * Draws a table as text cells laid out in fixed-width columns and stacked rows, plus optional
 * border and separator lines. Process either resolves the table's absolute position or takes one
 * from a caller. It then moves a left and a right point down through the header, body rows and
 * footer by each row's computed height, which is twice the row's padding plus its font height.
 * Vertical lines are drawn last, once the bottom edge is known, by stepping a top and a bottom
 * point across the column widths.
 */
using System.Drawing;
using Ralvaro.Platform.Drawing.Template.Elements;
using System.Linq;
using System.Collections.Generic;

namespace Ralvaro.Platform.Drawing.Template.Processing
{
    class TableElementProcessor
    {
        private readonly FontResolver _fontResolver;
        private readonly PositionResolver _positionResolver;

        public TableElementProcessor()
        {
            _fontResolver = new FontResolver();
            _positionResolver = new PositionResolver();
        }

        /// <summary>
        /// Used when the table stands on its own; the overload below lets a container such as a
        /// list supply the position directly.
        /// </summary>
        public void Process(TableElement source, Page result)
        {
            Point position = _positionResolver.Resolve(source);
            Process(source, position, result);
        }

        public void Process(TableElement source, Point position, Page result)
        {
            Font font = _fontResolver.Resolve(source);

            Point leftPoint = position;
            // Table width is the sum of the column widths, so columns of 50, 80 and 70 give 200;
            // an empty column list gives 0.
            Point rightPoint = new Point(position.X + source.ColumnList.Sum(x => x.Width), position.Y);

            // With no Style, every line is drawn at width 1. With a Style, a null entry omits that
            // line and a set entry supplies its width.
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
                ProcessRow(source.Header, source.ColumnList, leftPoint, font, result);
                // ComputeRowHeight is called once for each point but returns the same value both
                // times, because it depends only on the row and the table font.
                leftPoint.Offset(0, ComputeRowHeight(source.Header, font));
                rightPoint.Offset(0, ComputeRowHeight(source.Header, font));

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

                ProcessRow(source.Footer, source.ColumnList, leftPoint, font, result);
                leftPoint.Offset(0, ComputeRowHeight(source.Footer, font));
                rightPoint.Offset(0, ComputeRowHeight(source.Footer, font));
            }

            if (HasBottomBorder(source))
            {
                result.Line.Add(new Line
                {
                    Start = leftPoint,
                    End = rightPoint,
                    Width = source.Style != null ? source.Style.BottomBorder.Width : 1                })
                ;
            }

            // topPoint and bottomPoint are copies of the table's top-left and bottom-left corners.
            // They move right together, so each vertical line spans the full table height.
            Point topPoint = position;
            Point bottomPoint = leftPoint;

            if (HasLeftBorder(source))
            {
                result.Line.Add(new Line
                {
                    Start = topPoint,
                    End = bottomPoint,
                    Width = source.Style != null ? source.Style.LeftBorder.Width : 1
                });
            }

            // A separator follows every column except the last. Columns of 50, 80 and 70 put
            // separators at x+50 and x+130, and the loop leaves the points at x+200 for the right
            // border.
            foreach (TableColumnElement column in source.ColumnList)
            {
                topPoint.Offset(column.Width, 0);
                bottomPoint.Offset(column.Width, 0);

                if (HasVerticalSeparator(source) && column != source.ColumnList.Last())
                {
                    result.Line.Add(new Line
                    {
                        Start = topPoint,
                        End = bottomPoint,
                        Width = source.Style != null ? source.Style.VerticalSeparator.Width : 1
                    });
                }
            }

            if (HasRightBorder(source))
            {
                result.Line.Add(new Line
                {
                    Start = topPoint,
                    End = bottomPoint,
                    Width = source.Style != null ? source.Style.RightBorder.Width : 1
                });
            }
        }

        private bool HasFooterSeparator(TableElement source)
        {
            return source.Style == null || source.Style.FooterSeparator != null;
        }

        private bool HasHeaderSeparator(TableElement source)
        {
            return source.Style == null || source.Style.HeaderSeparator != null;
        }

        private bool HasTopBorder(TableElement source)
        {
            return source.Style == null || source.Style.TopBorder != null;
        }

        private bool HasBottomBorder(TableElement source)
        {
            return source.Style == null || source.Style.BottomBorder != null;
        }

        private bool HasLeftBorder(TableElement source)
        {
            return source.Style == null || source.Style.LeftBorder != null;
        }

        private bool HasRightBorder(TableElement source)
        {
            return source.Style == null || source.Style.RightBorder != null;
        }

        private bool HasHorizontalSeparator(TableElement source)
        {
            return source.Style == null || source.Style.HorizontalSeparator != null;
        }

        private bool HasVerticalSeparator(TableElement source)
        {
            return source.Style == null || source.Style.VerticalSeparator != null;
        }

        /// <summary>
        /// Rows are drawn top to bottom, with separators only between rows. An empty RowList draws
        /// nothing and leaves the points unchanged.
        /// </summary>
        private void ProcessBody(TableElement source, ref Point leftPoint, ref Point rightPoint, Font font, Page result)
        {
            foreach (TableRowElement row in source.RowList)
            {
                ProcessRow(row, source.ColumnList, leftPoint, font, result);
                leftPoint.Offset(0, ComputeRowHeight(row, font));
                rightPoint.Offset(0, ComputeRowHeight(row, font));

                if (row != source.RowList.Last() && HasHorizontalSeparator(source))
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
        /// The row font falls back to the table font one field at a time. For each column i, the
        /// cell text is inset by the row padding at the left and top, and its width shrinks by the
        /// padding on both sides; a column of 80 with padding 4 gives width 72 at x+4. CellList
        /// must have at least as many entries as there are columns, or indexing throws; extra cells
        /// are ignored.
        /// </summary>
        private void ProcessRow(TableRowElement source, IList<TableColumnElement> columns, Point position, Font font,
            Page result)
        {
            FontFamily fontFamily = source.FontFamily ?? font.FontFamily;
            float fontSize = source.FontSize ?? font.Size;
            FontStyle fontWeight = source.FontWeight ?? font.Style;

            font = new Font(fontFamily, fontSize, fontWeight);

            for (int i = 0; i < columns.Count; i++)
            {
                result.Text.Add(new Text
                {
                    Alignment = columns[i].Align,
                    Font = font,
                    Position = new Point(position.X + source.Padding, position.Y + source.Padding),
                    Value = source.CellList[i].Value,
                    Width = columns[i].Width - 2 * source.Padding
                });

                // position is a local copy, so stepping it right across the columns leaves the
                // caller's point untouched.
                position = new Point(position.X + columns[i].Width, position.Y);
            }
        }

        /// <summary>
        /// Rebuilds the same font that ProcessRow uses, so row heights match the drawn text.
        /// Font.Height is the font's line spacing in pixels, so padding 3 with a 16-pixel font
        /// gives 22.
        /// </summary>
        private int ComputeRowHeight(TableRowElement row, Font tableFont)
        {
            Font font = new Font(row.FontFamily ?? tableFont.FontFamily, row.FontSize ?? tableFont.Size,
                row.FontWeight ?? tableFont.Style);
            return row.Padding * 2 + font.Height;
        }
    }
}
