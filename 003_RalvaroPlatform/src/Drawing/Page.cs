/*
 * One output page as separate lists of images, lines, rectangles and texts; the constructor
 * creates empty lists so processors can add to them directly.
 */
using System.Collections.Generic;

namespace Ralvaro.Platform.Drawing {
    public class Page {
        public IList<Image> Image {
            get;
            set;
        }

        public IList<Line> Line {
            get;
            set;
        }

        public IList<Rectangle> Rectangle {
            get;
            set;
        }

        public IList<Text> Text {
            get;
            set;
        }

        public Page() {
            this.Image = new List<Image>();
            this.Line = new List<Line>();
            this.Rectangle = new List<Rectangle>();
            this.Text = new List<Text>();
        }
    }
}
