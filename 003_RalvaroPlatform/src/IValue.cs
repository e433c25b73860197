namespace Ralvaro.Platform
{
    /// <summary>
    /// Hodnota do textu.
    /// </summary>
    public interface IValue
    {
        /// <summary>
        /// Vrací textovou reprezentaci objektu.
        /// </summary>
        string ToString();
    }
}
