/*
 * Turns an XML page template and an exportable entity into a Document of drawable pages. Compose
 * parses the template, and when the page has an expander box it first fills that box's tables and
 * lists with data. SplitExpander then repeatedly takes the first remaining child of the expander
 * and moves it, or as many of its rows or items as fit, onto page-sized copies of the box,
 * starting a new copy whenever the height runs out. Each copy becomes one page, processed with
 * page_number and page_count set in the shared text resolver, and the rest of the page template is
 * drawn again on every page.
 */
using Ralvaro.Model;
using Ralvaro.Platform.Database;
using Ralvaro.Platform.Drawing.Template;
using Ralvaro.Platform.Drawing.Template.Elements;
using Ralvaro.Platform.Drawing.Template.Processing;
using Ralvaro.Platform.Text.Resolve;
using Ralvaro.Platform.Text.Resolve.Values;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Xml.Linq;
using Context = Ralvaro.Platform.Database.Context;

namespace Ralvaro.Platform.Drawing {
    /// <summary>
    /// Provides methods to create document.
    /// </summary>
    public class DocumentComposer {
        private readonly Context _context;
        private readonly TemplateParser _parser;
        private readonly BoxElementProcessor _boxProcessor;
        private readonly ParentNodeProcessor _parentProcessor;
        private readonly TableElementPopulator _tableElementPopulator;
        private readonly TableElementProcessor _tableElementProcessor;
        private readonly ListElementPopulator _listElementPopulator;
        private readonly ListElementProcessor _listElementProcessor;
        private readonly FontResolver _fontResolver;
        private readonly ITextResolver _textResolver;
        /// <summary>
        /// Maps exact runtime types to clone functions used by CloneParent; a child whose type is
        /// not a key, such as an image, table or list, is left out of the copy, and a subclass does
        /// not match its base type's entry.
        /// </summary>
        private readonly IDictionary<Type, Func<IChildNode, IChildNode>> _cloneMapping;

        /// <summary>
        /// Initializes composer with specified context, collection resolver and text resolver.
        /// </summary>
        /// <param name="context">Database context.</param>
        /// <param name="collectionResolver">Resolver of collections.</param>
        /// <param name="textResolver">Resolver of textual values.</param>
        public DocumentComposer(Context context, ICollectionResolver collectionResolver, ITextResolver textResolver) {
            this._context = context;

            this._parser = new TemplateParser();

            // One image resolver built from the database context is shared by the box, parent and
            // list processors.
            ImageResolver imageResolver = new ImageResolver(context);

            this._boxProcessor = new BoxElementProcessor(collectionResolver, textResolver, imageResolver);
            this._parentProcessor = new ParentNodeProcessor(collectionResolver, textResolver, imageResolver);

            this._tableElementPopulator = new TableElementPopulator(collectionResolver, textResolver);
            this._tableElementProcessor = new TableElementProcessor();

            this._listElementPopulator = new ListElementPopulator(collectionResolver, textResolver, imageResolver);
            this._listElementProcessor = new ListElementProcessor(collectionResolver, textResolver, imageResolver);

            this._fontResolver = new FontResolver();

            this._textResolver = textResolver;

            this._cloneMapping = new Dictionary<Type, Func<IChildNode, IChildNode>>() {
                { typeof(BoxElement), x => this.CloneBox(x as BoxElement) },
                { typeof(LineElement), x => this.CloneLine(x as LineElement) },
                { typeof(TextElement), x => this.CloneText(x as TextElement) }
            };
        }

        /// <summary>
        /// Compose document out of specified template with entity.
        /// </summary>
        /// <param name="template">XML template.</param>
        /// <param name="entity">Exportable entity.</param>
        /// <returns>Composed document.</returns>
        public Document Compose(string template, IExportable entity) {
            List<Page> pageList = new List<Page>();

            // XDocument.Parse throws on malformed XML before any page is built.
            XDocument document = XDocument.Parse(template);

            PageElement pageElement = this._parser.Parse(document);

            // Only the expander's content is paginated; without an expander the whole template
            // yields exactly one page.
            if (pageElement.Expander != null) {
                // Tables and lists are filled from the entity before splitting, because the split
                // measures the rows and items they end up with.
                foreach (IChildNode childNode in pageElement.Expander.ChildList) {
                    if (childNode is TableElement) {
                        this._tableElementPopulator.Populate(childNode as TableElement, entity);
                    }
                    if (childNode is ListElement) {
                        this._listElementPopulator.Populate(childNode as ListElement, entity);
                    }
                }

                IList<BoxElement> expanderList = this.SplitExpander(pageElement.Expander);

                // page_count is set before any page is processed so text on the first page can
                // already show the total; the value stays in the resolver after Compose returns.
                this._textResolver.ParameterCollection["page_count"] = new IntegerValue(expanderList.Count());

                foreach (BoxElement boxElement in expanderList) {
                    Page page = new Page();

                    // page_number is the 1-based position of this box in the split result.
                    this._textResolver.ParameterCollection["page_number"] = new IntegerValue(expanderList.IndexOf(boxElement) + 1);

                    // Tables and lists were populated earlier, so their processors take no entity;
                    // only boxes are processed with it.
                    foreach (IChildNode node in boxElement.ChildList) {
                        if (node is BoxElement) {
                            this._boxProcessor.Process(node, entity, page);
                        }
                        if (node is TableElement) {
                            this._tableElementProcessor.Process(node as TableElement, page);
                        }
                        if (node is ListElement) {
                            this._listElementProcessor.Process(node as ListElement, page);
                        }
                    }

                    // The whole page template is processed for every page after its expander
                    // content, so content outside the expander repeats on each page with that
                    // page's number.
                    this._parentProcessor.Process(pageElement, entity, page);

                    pageList.Add(page);
                }

            } else {
                Page page = new Page();

                this._parentProcessor.Process(pageElement, entity, page);

                pageList.Add(page);
            }

            return new Document() {
                PageList = pageList
            };
        }

        #region Expander split

        /// <summary>
        /// Consumes the source expander's child list, moving each child onto page-sized copies of
        /// the expander and returning them in page order. offset is the vertical cursor inside the
        /// current copy, and each child's Position.Y is taken as a gap below the previous child's
        /// bottom, not as an absolute coordinate.
        /// </summary>
        private IList<BoxElement> SplitExpander(BoxElement source) {
            List<BoxElement> result = new List<BoxElement>();

            BoxElement destinationExpander = this.CloneExpander(source);

            result.Add(destinationExpander);

            int offset = 0;

            // A child is removed only once fully placed; a list or table that spans pages stays
            // first with its remaining items or rows and is handled again on the next copy.
            while (source.ChildList.Any()) {
                IChildNode node = source.ChildList.First();

                if (node is ListElement) {
                    this.SplitList(node as ListElement, ref offset, source, ref destinationExpander, result);
                } else if (node is TableElement) {
                    this.SplitTable(node as TableElement, ref offset, source, ref destinationExpander, result);
                } else if (node is BoxElement) {
                    // A box goes on the current copy if it fits or the copy is still empty, so a
                    // box taller than the page still gets a page of its own. Example: with height
                    // 100 and offset 60, a box with Y 5 and height 40 gives 105, not below 100, so
                    // a new copy is started and the box lands there at Y 5, leaving offset 45.
                    if (!destinationExpander.ChildList.Any() || this.CanExpand(destinationExpander, offset + (node as BoxElement).Position.Y, (node as BoxElement).Size.Height)) {
                        offset += (node as BoxElement).Position.Y;

                        (node as BoxElement).Position = new System.Drawing.Point((node as BoxElement).Position.X, offset);

                        offset += (node as BoxElement).Size.Height;
                        destinationExpander.ChildList.Add(node);
                        source.ChildList.Remove(node);
                    } else {
                        // The box is not removed here; the next pass places it on the fresh, empty
                        // copy.
                        offset = 0;

                        destinationExpander = this.CloneExpander(source);
                        result.Add(destinationExpander);
                    }
                } else {
                    // Children other than lists, tables and boxes, such as lines or text, are
                    // dropped from the expander content.
                    source.ChildList.Remove(node);
                }
            }

            return result;
        }

        /// <summary>
        /// Places one list, or the part that fits, on the current copy at its Y gap below offset,
        /// repeating the header on every copy. Moved items leave the source list, so the next call
        /// continues with the rest; when items remain, the current copy is ended and a new one
        /// started through the ref parameters.
        /// </summary>
        private void SplitList(ListElement source, ref int offset, BoxElement sourceExpander, ref BoxElement destinationExpander, List<BoxElement> result) {
            offset += source.Position.Y;

            ListElement destinationList = new ListElement() {
                Header = source.Header,
                Style = source.Style,
                Width = source.Width,
                ItemList = new List<ListItemElement>(),
                Parent = destinationExpander,
                Position = new System.Drawing.Point(source.Position.X, offset)
            };

            this.CopyFont(source, destinationList);

            destinationExpander.ChildList.Add(destinationList);

            if (source.Header != null) {
                // Relies on the header having a Height value.
                offset += source.Header.Height.Value;
            }

            // Items move while the next one fits; the second condition forces at least one item
            // onto a copy whose only child is this list, so an item taller than the page cannot
            // stall the split. The fit check uses the source expander's height, which every copy
            // shares through CopySize.
            while (this.CanExpand(sourceExpander, offset, source) || (source.ItemList.Any() && !destinationList.ItemList.Any() && destinationExpander.ChildList.Count == 1)) {
                ListItemElement sourceItem = source.ItemList.First();

                // The computed height is stored on the item, so the offset here and any later
                // measurement reuse it.
                sourceItem.Height = this.GetListItemHeight(sourceItem);

                destinationList.ItemList.Add(sourceItem);
                source.ItemList.Remove(sourceItem);

                offset += sourceItem.Height.Value;
            }

            // The footer only goes on the page holding the last item, and only if it also fits
            // there or the page holds nothing else.
            if (!source.ItemList.Any() && (this.CanAppendFooter(sourceExpander, offset, source) || (source.Footer != null && !destinationList.ItemList.Any() && destinationExpander.ChildList.Count == 1))) {
                destinationList.Footer = source.Footer;

                offset += source.Footer.Height.Value;

                source.Footer = null;
            }

            // Only a fully consumed list, items and footer, leaves the source expander; otherwise
            // a new copy starts at offset 0 and the list stays first for the next pass.
            if (!source.ItemList.Any() && source.Footer == null) {
                sourceExpander.ChildList.Remove(source);
            } else {
                offset = 0;

                destinationExpander = this.CloneExpander(sourceExpander);
                result.Add(destinationExpander);
            }
        }

        /// <summary>
        /// An explicit item height wins; otherwise the item is as tall as its children together,
        /// for example a box of 30 plus a table of 45 gives 75.
        /// </summary>
        private int GetListItemHeight(ListItemElement item) {
            return (item.Height != null) ? item.Height.Value : item.ChildList.Sum(x => this.GetChildNodeHeight(x));
        }

        /// <summary>
        /// Only tables and boxes can be measured; any other child type in a list item throws
        /// NotSupportedException.
        /// </summary>
        private int GetChildNodeHeight(IChildNode node) {
            if (node is TableElement) {
                return this.GetTableHeight(node as TableElement);
            } else if (node is BoxElement) {
                return (node as BoxElement).Size.Height;
            } else {
                throw new NotSupportedException();
            }
        }

        /// <summary>
        /// Table counterpart of SplitList: the header row repeats on each copy, the column list is
        /// shared with the source, and row heights come from the table's resolved font instead of
        /// stored values.
        /// </summary>
        private void SplitTable(TableElement source, ref int offset, BoxElement sourceExpander, ref BoxElement destinationExpander, List<BoxElement> result) {
            offset += source.Position.Y;

            TableElement destinationTable = new TableElement() {
                Header = source.Header,
                Style = source.Style,
                Width = source.Width,
                ColumnList = source.ColumnList,
                RowList = new List<TableRowElement>(),
                Parent = destinationExpander,
                Position = new System.Drawing.Point(source.Position.X, offset)
            };

            this.CopyFont(source, destinationTable);

            global::System.Drawing.Font tableFont = this._fontResolver.Resolve(source);

            destinationExpander.ChildList.Add(destinationTable);

            if (source.Header != null) {
                offset += this.ComputeRowHeight(source.Header, tableFont);
            }

            while (this.CanExpand(sourceExpander, offset, source) || (source.RowList.Any() && !destinationTable.RowList.Any() && destinationExpander.ChildList.Count == 1)) {
                TableRowElement sourceRow = source.RowList.First();

                destinationTable.RowList.Add(sourceRow);
                source.RowList.Remove(sourceRow);

                offset += this.ComputeRowHeight(sourceRow, tableFont);
            }

            // As with lists, the footer moves only once no rows remain, either because it fits or
            // because this table is alone on an otherwise empty copy.
            if (this.CanAppendFooter(sourceExpander, offset, source) || (source.Footer != null && !source.RowList.Any() && !destinationTable.RowList.Any() && destinationExpander.ChildList.Count == 1)) {
                destinationTable.Footer = source.Footer;

                offset += this.ComputeRowHeight(destinationTable.Footer, tableFont);

                source.Footer = null;
            }

            if (!source.RowList.Any() && source.Footer == null) {
                sourceExpander.ChildList.Remove(source);
            } else {
                offset = 0;

                destinationExpander = this.CloneExpander(sourceExpander);
                result.Add(destinationExpander);
            }
        }

        /// <summary>
        /// Twice the row padding plus the line height of a font built from the table's family,
        /// using the row's own size and weight where set and the table's otherwise. Example:
        /// padding 3 and a font height of 15 give 21.
        /// </summary>
        private int ComputeRowHeight(TableRowElement row, global::System.Drawing.Font tableFont) {
            return (row.Padding * 2) + new global::System.Drawing.Font(tableFont.FontFamily, (row.FontSize != null) ? row.FontSize.GetValueOrDefault() : tableFont.Size, (row.FontWeight != null) ? row.FontWeight.GetValueOrDefault() :  tableFont.Style).Height;
        }

        private bool CanAppendFooter(BoxElement expander, int offset, ListElement list) {
            return (list.Footer != null) && (!list.ItemList.Any()) && this.CanExpand(expander, offset, list.Footer.Height.Value);
        }

        private bool CanAppendFooter(BoxElement expander, int offset, TableElement table) {
            return (table.Footer != null) && (!table.RowList.Any()) && this.CanExpand(expander, offset, this.ComputeRowHeight(table.Footer, this._fontResolver.Resolve(table)));
        }

        /// <summary>
        /// False once the list has no items left, which ends the caller's loop; otherwise only the
        /// next item is measured.
        /// </summary>
        private bool CanExpand(BoxElement expander, int offset, ListElement list) {
            return (list.ItemList.Any()) && (this.CanExpand(expander, offset, this.GetListItemHeight(list.ItemList.First())));
        }

        private bool CanExpand(BoxElement expander, int offset, TableElement table) {
            return (table.RowList.Any()) && this.CanExpand(expander, offset, this.ComputeRowHeight(table.RowList.First(), this._fontResolver.Resolve(table)));
        }

        /// <summary>
        /// Strict comparison: content ending exactly at the expander's height does not fit, so
        /// offset 80 and height 20 in a 100 high expander fails.
        /// </summary>
        private bool CanExpand(BoxElement expander, int offset, int height) {
            return (height + offset) < expander.Size.Height;
        }

        /// <summary>
        /// Deep copy of a box, including children cloned through CloneParent.
        /// </summary>
        private BoxElement CloneBox(BoxElement source) {
            BoxElement result = new BoxElement() {
                BorderWidth = source.BorderWidth
            };

            this.CloneParent(source, result);
            this.CopyFont(source, result);
            this.CopyPosition(source, result);

            return result;
        }

        /// <summary>
        /// Copies the expander's border, parent, font, position and size with an empty child list
        /// for SplitExpander to fill; keeping the size gives every copy the same height.
        /// </summary>
        private BoxElement CloneExpander(BoxElement source) {
            BoxElement result = new BoxElement() {
                BorderWidth = source.BorderWidth,
                Parent = source.Parent,
                ChildList = new List<IChildNode>()
            };

            this.CopyFont(source, result);
            this.CopyPosition(source, result);
            this.CopySize(source, result);

            return result;
        }

        private LineElement CloneLine(LineElement source) {
            LineElement result = new LineElement() {
                Start = source.Start,
                End = source.End,
                Width = source.Width
            };

            return result;
        }

        private ListItemElement CloneListItem(ListItemElement source) {
            ListItemElement result = new ListItemElement() {
                Height = source.Height
            };

            this.CloneParent(source, result);
            this.CopyFont(source, result);

            return result;
        }

        private TextElement CloneText(TextElement source) {
            TextElement result = new TextElement() {
                Align = source.Align,
                Value = source.Value,
                Width = source.Width
            };

            this.CopyFont(source, result);
            this.CopyPosition(source, result);

            return result;
        }

        private void CopyFont(IFont source, IFont result) {
            result.FontFamily = source.FontFamily;
            result.FontSize = source.FontSize;
            result.FontWeight = source.FontWeight;
        }

        /// <summary>
        /// Clones each mapped child and re-parents it to the copy, so nested boxes are copied
        /// recursively.
        /// </summary>
        private void CloneParent(IParentNode source, IParentNode result) {
            result.ChildList = new List<IChildNode>();

            foreach (IChildNode node in source.ChildList) {
                if (this._cloneMapping.ContainsKey(node.GetType())) {
                    IChildNode newNode = this._cloneMapping[node.GetType()].Invoke(node);

                    newNode.Parent = result;

                    result.ChildList.Add(newNode);
                }
            }
        }

        private void CopyPosition(IPosition source, IPosition result) {
            result.Position = source.Position;
        }

        private void CopySize(ISize source, ISize result) {
            result.Size = source.Size;
        }

        /// <summary>
        /// Moves a node down by offset, keeping its X.
        /// </summary>
        private void SetOffset(IPosition node, int offset) {
            node.Position = new System.Drawing.Point(node.Position.X, node.Position.Y + offset);
        }

        /// <summary>
        /// Sums header, item and footer heights; every item must already have a Height, as
        /// SplitList stores.
        /// </summary>
        private int GetListHeight(ListElement source) {
            int result = 0;

            if (source.Header != null) {
                result += source.Header.Height.Value;
            }
            result += source.ItemList.Sum(x => x.Height.Value);
            if (source.Footer != null) {
                result += source.Footer.Height.Value;
            }

            return result;
        }

        /// <summary>
        /// Estimates the full height assuming every row is as tall as the first: a header of 20,
        /// five rows of 18 and a footer of 20 give 130.
        /// </summary>
        private int GetTableHeight(TableElement source) {
            global::System.Drawing.Font tableFont = this._fontResolver.Resolve(source);
            int result = 0;

            if (source.Header != null) {
                result += this.ComputeRowHeight(source.Header, tableFont);
            }
            if (source.RowList.Any()) {
                result += source.RowList.Count * this.ComputeRowHeight(source.RowList.First(), tableFont);
            }
            if (source.Footer != null) {
                result += this.ComputeRowHeight(source.Footer, tableFont);
            }

            return result;
        }

        #endregion
    }
}
