using System.Drawing;

namespace Ralvaro.Platform.Drawing.Template
{
    /// <summary>
    /// Velikost.
    /// </summary>
    internal interface ISize
    {
        /// <summary>
        /// Velikost elememntu na stránce.
        /// </summary>
        Size Size { get; set; }
    }
}
