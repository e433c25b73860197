/*
 * A drawable line segment between two points with a width.
 */
using System.Drawing;

namespace Ralvaro.Platform.Drawing {
    public class Line {
        public Point Start {
            get;
            set;
        }

        public Point End {
            get;
            set;
        }

        public int Width {
            get;
            set;
        }
    }
}
