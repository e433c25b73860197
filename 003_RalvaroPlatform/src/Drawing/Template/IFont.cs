using System.Drawing;

namespace Ralvaro.Platform.Drawing.Template
{
    /// <summary>
    /// Definice ztvárnění fontu.
    /// </summary>
    internal interface IFont
    {
        /// <summary>
        /// Font použitý pro kreslení řetězce.
        /// </summary>
        FontFamily FontFamily { get; set; }

        /// <summary>
        /// Velikost fontu v pixelech.
        /// </summary>
        float? FontSize { get; set; }

        /// <summary>
        /// Tloušťka fontu.
        /// </summary>
        FontStyle? FontWeight { get; set; }
    }
}
