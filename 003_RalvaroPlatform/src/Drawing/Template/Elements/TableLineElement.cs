/*
 * Stroke width of one table border or separator line.
 */
namespace Ralvaro.Platform.Drawing.Template.Elements
{
    internal class TableLineElement
    {
        public int Width { get; set; }
    }
}
