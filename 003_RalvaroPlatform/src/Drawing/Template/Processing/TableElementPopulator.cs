/*
 * Resolves the cell text of a table against an entity. The header, footer and existing rows use
 * the entity itself. When both Source and Template are set, one copy of the template row is made
 * per object in the named collection, resolved against that object and appended to RowList. Source
 * and Template are then cleared, whether or not the collection was found.
 */
using Ralvaro.Model;
using Ralvaro.Platform.Drawing.Template.Elements;
using System.Collections.Generic;

namespace Ralvaro.Platform.Drawing.Template.Processing
{
    internal class TableElementPopulator 
    {
        private readonly ICollectionResolver _collectionResolver;
        private readonly ITextResolver _textResolver;

        public TableElementPopulator(ICollectionResolver collectionResolver, ITextResolver textResolver)
        {
            _collectionResolver = collectionResolver;
            _textResolver = textResolver;
        }

        public void Populate(TableElement source, IExportable entity)
        {
            if (source.Header != null)
            {
                PopulateRow(source.Header, entity);
            }

            if (source.Footer != null)
            {
                PopulateRow(source.Footer, entity);
            }

            // Existing rows are resolved before expansion, so appended rows are not resolved
            // twice.
            PopulateRowList(source, entity);

            if (source.Source != null && source.Template != null)
            {
                PopulateTemplate(source, entity);
            }
        }

        /// <summary>
        /// Cells are copied so that resolving a row overwrites only the copy, leaving the
        /// template's expressions intact for the next object.
        /// </summary>
        private TableRowElement CreateRow(TableRowElement template)
        {
            var result = new TableRowElement
            {
                CellList = new List<TableCellElement>(),
                FontFamily = template.FontFamily,
                FontSize = template.FontSize,
                FontWeight = template.FontWeight,
                Padding = template.Padding,
            };

            foreach (var item in template.CellList)
            {
                result.CellList.Add(new TableCellElement
                {
                    Value = item.Value,
                });
            }

            return result;
        }

        private void PopulateRow(TableRowElement source, IExportable entity)
        {
            foreach (var item in source.CellList)
            {
                // Overwrites the expression in place, so after this call the cell holds only the
                // resolved text.
                item.Value = _textResolver.Resolve(item.Value, entity);
            }
        }

        private void PopulateRowList(TableElement source, IExportable entity)
        {
            foreach (var row in source.RowList)
            {
                PopulateRow(row, entity);
            }
        }

        private void PopulateTemplate(TableElement source, IExportable entity)
        {
            var collection = _collectionResolver.Resolve(entity, source.Source);

            // A null collection adds no rows, yet Source and Template are still cleared below.
            if (collection != null)
            {
                foreach (var child in collection)
                {
                    var row = CreateRow(source.Template);

                    PopulateRow(row, child);

                    source.RowList.Add(row);
                }
            }

            source.Source = null;
            source.Template = null;
        }
    }
}
