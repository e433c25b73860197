/*
 * Result of composition: the ordered list of pages built from one template.
 */
using System.Collections.Generic;

namespace Ralvaro.Platform.Drawing {
    public class Document {
        public IList<Page> PageList {
            get;
            set;
        }
    }
}
