/*
 * A drawable rectangle with a position, a size and a border width.
 */
using System.Drawing;

namespace Ralvaro.Platform.Drawing {
    public class Rectangle {
        public Point Position {
            get;
            set;
        }

        public Size Size {
            get;
            set;
        }

        public int BorderWidth {
            get;
            set;
        }
    }
}
