namespace Ralvaro.Platform.Exporting
{
    /// <summary>
    /// One template column; Value takes precedence over Source when both are set.
    /// </summary>
    public class ExcelExportColumn
    {
        public string Name { get; set; }
        /// <summary>
        /// Path to the property to be exported.
        /// </summary>
        public string Source { get; set; }
        /// <summary>
        /// Statically defined value to be exported.
        /// </summary>
        public string Value { get; set; }
        /// <summary>
        /// Divided by 7 when exported to give the Excel column width.
        /// </summary>
        public int Width { get; set; }
    }
}
