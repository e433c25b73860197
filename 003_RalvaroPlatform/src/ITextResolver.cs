using System.Collections.Generic;
using Ralvaro.Model;

namespace Ralvaro.Platform
{
    /// <summary>
    /// Rozhraní pro přípravu textu.
    /// </summary>
    public interface ITextResolver
    {
        /// <summary>
        /// Parametry pro dosazení do textu.
        /// </summary>
        IDictionary<string, IValue> ParameterCollection { get; }

        /// <summary>
        /// Připraví text ze vzoru.
        /// </summary>
        /// <param name="pattern">Vzor.</param>
        /// <param name="entity">Entita.</param>
        string Resolve(string pattern, IExportable entity);
    }
}
