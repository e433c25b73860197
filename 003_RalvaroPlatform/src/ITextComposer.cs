using Ralvaro.Model;
using System.Globalization;

namespace Ralvaro.Platform
{
    /// <summary>
    /// Rozhraní pro převod JSON definice do
    /// textové definice RTF nebo HTML.
    /// </summary>
    public interface ITextComposer
    {
        /// <summary>
        /// Převede JSON definici Atributy entity do
        /// textové definice RTF nebo HTML.
        /// </summary>
        /// <param name="entity">Entita.</param>
        /// <param name="template">
        /// JSON definice Atributy entity.
        /// </param>
        /// <param name="isHtml">
        /// False - Vytvoří RTF.
        /// True - Vytvoří HTML.
        /// </param>
        /// <returns>
        /// RTF nebo HTML.
        /// </returns>
        string Compose(IExportable entity, string template, bool isHtml, CultureInfo cultureInfo);
    }
}
