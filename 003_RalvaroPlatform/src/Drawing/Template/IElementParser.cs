using System.Xml.Linq;

namespace Ralvaro.Platform.Drawing.Template
{
    /// <summary>
    /// Interface pro parsování elementů.
    /// </summary>
    internal interface IElementParser<TElement>
    {
        /// <summary>
        /// Zparsuje element.
        /// </summary>
        TElement Parse(XElement source);
    }
}
