/*
 * Fills a list template with data for an entity before rendering, changing the list in place. The
 * header, footer and existing items have their text resolved against the entity itself, and tables
 * inside them go to TableElementPopulator. Then, if both Source and Template are set, the template
 * item is deep-copied once per object in the named collection. Each copy is resolved against its
 * own object and appended to ItemList.
 */
using System.Collections.Generic;
using System.Linq;
using System.Text.RegularExpressions;
using Ralvaro.Model;
using Ralvaro.Platform.Drawing.Template.Elements;

namespace Ralvaro.Platform.Drawing.Template.Processing
{
    internal class ListElementPopulator
    {
        private readonly ParentNodeProcessor parentProcessor;
        private readonly TableElementPopulator tableElementPopulator;
        private readonly ICollectionResolver collectionResolver;
        private readonly ITextResolver textResolver;

        public ListElementPopulator(ICollectionResolver collectionResolver, ITextResolver textResolver, IImageResolver imageResolver)
        {
            parentProcessor = new ParentNodeProcessor(collectionResolver, textResolver, imageResolver);
            tableElementPopulator = new TableElementPopulator(collectionResolver, textResolver);
            this.collectionResolver = collectionResolver;
            this.textResolver = textResolver;
        }

        /// <summary>
        /// Existing items are resolved before template expansion, so appended items, already
        /// resolved against their own objects, are not resolved again against the outer entity.
        /// </summary>
        public void Populate(ListElement source, IExportable entity)
        {
            if (source.Header != null)
            {
                PopulateParent(source.Header, entity);
            }

            if (source.Footer != null)
            {
                PopulateParent(source.Footer, entity);
            }

            PopulateItemList(source, entity);

            if (source.Source != null && source.Template != null)
            {
                PopulateTemplate(source, entity);
            }
        }

        /// <summary>
        /// Copies the font settings and height, then rebuilds the children through CopyParent.
        /// Parent is left for the caller to set.
        /// </summary>
        private ListItemElement CreateItem(ListItemElement source)
        {
            var result = new ListItemElement
            {
                ChildList = new List<IChildNode>(),
                FontFamily = source.FontFamily,
                FontSize = source.FontSize,
                FontWeight = source.FontWeight,
                Height = source.Height,
            };

            CopyParent(source, result);

            return result;
        }

        /// <summary>
        /// Copies layout, font and children recursively, so each expanded item gets its own boxes.
        /// Parent and Condition are left unset on the copy.
        /// </summary>
        private IChildNode CreateBox(BoxElement source)
        {
            var result = new BoxElement
            {
                ChildList = new List<IChildNode>(),
                BorderWidth = source.BorderWidth,
                FontFamily = source.FontFamily,
                FontSize = source.FontSize,
                FontWeight = source.FontWeight,
                Position = source.Position,
                Size = source.Size,
            };

            CopyParent(source, result);

            return result;
        }

        /// <summary>
        /// Start and End are value-type Points, so assigning them copies them. Parent still refers
        /// to the template-side parent.
        /// </summary>
        private IChildNode CreateLine(LineElement source)
        {
            return new LineElement
            {
                Start = source.Start,
                End = source.End,
                Parent = source.Parent,
                Width = source.Width
            };
        }

        /// <summary>
        /// Value is copied unresolved, so PopulateText can later overwrite the copy without
        /// touching the template.
        /// </summary>
        private IChildNode CreateText(TextElement source)
        {
            return new TextElement
            {
                Align = source.Align,
                FontFamily = source.FontFamily,
                FontSize = source.FontSize,
                FontWeight = source.FontWeight,
                Parent = source.Parent,
                Position = source.Position,
                Value = source.Value,
                Width = source.Width
            };
        }

        /// <summary>
        /// Header and footer rows are deep-copied because populating overwrites their cell values.
        /// ColumnList, Style and Template stay shared with the template table, and RowList starts
        /// empty, so only template expansion fills it.
        /// </summary>
        private IChildNode CreateTable(TableElement source)
        {
            return new TableElement
            {
                ColumnList = source.ColumnList,
                FontFamily = source.FontFamily,
                FontSize = source.FontSize,
                FontWeight = source.FontWeight,
                Footer = source.Footer == null ? null : CreateTableRow(source.Footer),
                Header = source.Header == null ? null : CreateTableRow(source.Header),
                Parent = source.Parent,
                Position = source.Position,
                RowList = new List<TableRowElement>(),
                Source = source.Source,
                Style = source.Style,
                Template = source.Template,
                Width = source.Width,
            };
        }

        private TableRowElement CreateTableRow(TableRowElement source)
        {
            return new TableRowElement
            {
                CellList = new List<TableCellElement>(source.CellList.Select(x => CreateTableCell(x))),
                FontFamily = source.FontFamily,
                FontSize = source.FontSize,
                FontWeight = source.FontWeight,
                Padding = source.Padding,
            };
        }

        private TableCellElement CreateTableCell(TableCellElement source)
        {
            return new TableCellElement
            {
                Value = source.Value,
            };
        }

        /// <summary>
        /// Each child matches at most one of the type checks, since these element classes are
        /// unrelated. Children of any other type are not copied.
        /// </summary>
        private void CopyParent(IParentNode source, IParentNode result)
        {
            foreach (var item in source.ChildList)
            {
                if (item is BoxElement)
                {
                    result.ChildList.Add(CreateBox(item as BoxElement));
                }
                if (item is LineElement)
                {
                    result.ChildList.Add(CreateLine(item as LineElement));
                }
                if (item is TextElement)
                {
                    result.ChildList.Add(CreateText(item as TextElement));
                }
                if (item is TableElement)
                {
                    var table = CreateTable(item as TableElement);

                    // Only tables are re-parented here, so font lookup on the cloned table climbs
                    // into the new item rather than the template.
                    table.Parent = result;

                    result.ChildList.Add(table);
                }
            }
        }

        private void PopulateItemList(ListElement source, IExportable entity)
        {
            foreach (var item in source.ItemList)
            {
                PopulateParent(item, entity);
            }
        }

        /// <summary>
        /// Recurses into boxes and resolves texts and tables; lines carry no text and are left as
        /// they are.
        /// </summary>
        private void PopulateParent(IParentNode source, IExportable entity)
        {
            foreach (var item in source.ChildList)
            {
                if (item is BoxElement)
                {
                    PopulateParent(item as BoxElement, entity);
                }
                if (item is TextElement)
                {
                    PopulateText(item as TextElement, entity);
                }
                if (item is TableElement)
                {
                    tableElementPopulator.Populate(item as TableElement, entity);
                }
            }
        }

        /// <summary>
        /// A collection of three objects yields three cloned items, each resolved against one
        /// object and appended after any fixed items.
        /// </summary>
        private void PopulateTemplate(ListElement source, IExportable entity)
        {
            var collection = collectionResolver.Resolve(entity, source.Source);

            foreach (var child in collection)
            {
                var item = CreateItem(source.Template);

                // Linking the item to the list lets FontResolver fall back from the item to the
                // list's font.
                item.Parent = source;

                PopulateParent(item, child);

                source.ItemList.Add(item);
            }

            source.Source = null;
            source.Template = null;
        }

        private void PopulateText(TextElement text, IExportable entity)
        {
            // Each tab, carriage return or newline becomes one space, so "a\r\nb" becomes "a  b"
            // with two spaces.
            text.Value = Regex.Replace(textResolver.Resolve(text.Value, entity), @"\t|\n|\r", " ");
        }
    }
}
