using System.Drawing;

namespace Ralvaro.Platform
{
    /// <summary>
    /// Rozhraní pro získání obrázku.
    /// </summary>
    public interface IImageResolver
    {
        /// <summary>
        /// Získá obrázek podle jména.
        /// </summary>
        Image Resolve(string name);
    }
}
