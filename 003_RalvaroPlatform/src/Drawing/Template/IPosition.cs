using System.Drawing;

namespace Ralvaro.Platform.Drawing.Template
{
    /// <summary>
    /// Pozice.
    /// </summary>
    internal interface IPosition
    {
        /// <summary>
        /// Bod na stránce.
        /// </summary>
        Point Position { get; set; }
    }
}
