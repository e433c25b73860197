/*
 * Writes exported entities to an Excel workbook with ClosedXML, following a column layout stored
 * as JSON in the template content. A header row holds the column names in bold, then each entity
 * fills one row. In that row, a column shows either its fixed value or a value read through an
 * attribute reader chosen by the template's view id. The workbook is saved into the command's
 * stream.
 */
using ClosedXML.Excel;
using Ralvaro.Platform.Text.Resolve;
using Ralvaro.Platform.Text.Resolve.AttributeReaders;
using Ralvaro.Platform.Text.Resolve.Values;
using Newtonsoft.Json;
using System;
using System.Collections.Generic;
using Ralvaro.Platform.Database;

namespace Ralvaro.Platform.Exporting
{
    public class ExcelExportHandler : IDisposable
    {
        /// <summary>
        /// Holds factories rather than instances, so each lookup creates a fresh reader that shares
        /// the context passed to the constructor.
        /// </summary>
        private readonly IDictionary<string, Func<IAttributeReader>> mapping;   //< View ID, Attribute Reader>

        public ExcelExportHandler(Context context)
        {
            mapping = new Dictionary<string, Func<IAttributeReader>>
            {
                { "invoice", () => new InvoiceAttributeReader(context) },
                { "sell", () => new SellAttributeReader(context) },
                { "sell_item", () => new SellItemAttributeReader(context) },
            };
        }

        public void Execute(ExcelExportCommand command)
        {
            IEnumerable<ExcelExportColumn> columns = JsonConvert.DeserializeObject<IEnumerable<ExcelExportColumn>>(command.Template.Content);

            using (var workbook = new XLWorkbook())
            {
                var worksheet = workbook.Worksheets.Add();

                // Nadpis. Tloušťku písma do 700
                worksheet.Row(1).Style.Font.Bold = true;
                var columnIndex = 1;
                foreach (var column in columns)
                {
                    // The template width is divided by 7 to get the Excel column width, e.g. 70
                    // becomes 10.
                    worksheet.Column(columnIndex).Width = column.Width / 7.0;
                    worksheet.Cell(1, columnIndex).Value = column.Name;
                    columnIndex++;
                }

                // Data starts on row 2, below the header.
                var rowIndex = 2;
                foreach (var entity in command.EntityCollection)
                {
                    // Hodnoty
                    columnIndex = 1;
                    foreach (var column in columns)
                    {
                        // A fixed Value takes precedence over Source, and a column with neither
                        // leaves the cell blank.
                        if (column.Value != null)
                        {
                            worksheet.Cell(rowIndex, columnIndex).Value = column.Value;
                        }
                        else if (column.Source != null)
                        {
                            var excelColumn = worksheet.Column(columnIndex);
                            // A view id missing from the mapping makes the dictionary indexer
                            // throw KeyNotFoundException. A new reader is built for every cell.
                            var value = mapping[command.Template.View.Id]()
                                .GetValue(entity, column.Source);
                            if (value is IntegerValue)
                            {
                                worksheet.Cell(rowIndex, columnIndex).Value = (value as IntegerValue).Value;
                            }
                            else if (value is DecimalValue)
                            {
                                worksheet.Cell(rowIndex, columnIndex).Value = (value as DecimalValue).Value;
                                // The currency format is set on the whole column, so it also
                                // applies to the header and to any non-decimal cells in that
                                // column.
                                excelColumn.Style.NumberFormat.Format = @"#,##0\ ""Kč""";
                            }
                            else if (value != null)
                            {
                                // Other values are written as text, and a null value leaves the
                                // cell empty.
                                worksheet.Cell(rowIndex, columnIndex).Value = value.ToString();
                            }

                            
                        }
                        columnIndex++;
                    }
                    rowIndex++;
                }

                workbook.SaveAs(command.Stream);
            }
        }

        public void Dispose()
        {
        }
    }
}
