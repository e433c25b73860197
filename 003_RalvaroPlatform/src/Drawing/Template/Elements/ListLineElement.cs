/*
 * Stroke width of one list border or separator line.
 */
namespace Ralvaro.Platform.Drawing.Template.Elements
{
    internal class ListLineElement
    {
        public int Width { get; set; }
    }
}
