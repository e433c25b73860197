/*
 * Holds an image together with the position and size it is drawn at on a page.
 */
using System.Drawing;

namespace Ralvaro.Platform.Drawing
{
    public class Image
    {
        public Point Position { get; set; }

        public Size Size { get; set; }

        public System.Drawing.Image Value { get; set; }
    }
}
