/*
 * Template node for an image, holding its parent, position, size and source string; the position
 * and size interfaces let shared parsers fill it.
 */
using System.Drawing;

namespace Ralvaro.Platform.Drawing.Template {
    internal class ImageElement : IChildNode, INode, IPosition, ISize {
        public IParentNode Parent {
            get;
            set;
        }

        public Point Position {
            get;
            set;
        }

        public Size Size {
            get;
            set;
        }

        public string Source {
            get;
            set;
        }
    }
}
