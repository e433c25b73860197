/*
 * One table cell; its Value expression is replaced by resolved text when populated.
 */
namespace Ralvaro.Platform.Drawing.Template.Elements
{
    internal class TableCellElement
    {
        public string Value { get; set; }
    }
}
