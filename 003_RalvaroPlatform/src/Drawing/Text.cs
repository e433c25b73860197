/*
 * Positioned text ready for drawing, with its alignment, System.Drawing font, value and a width.
 */
using System.Drawing;

namespace Ralvaro.Platform.Drawing {
    public class Text {
        public StringAlignment Alignment {
            get;
            set;
        }

        public Font Font {
            get;
            set;
        }

        public Point Position {
            get;
            set;
        }

        public string Value {
            get;
            set;
        }

        public int Width {
            get;
            set;
        }
    }
}
