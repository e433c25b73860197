namespace Ralvaro.Platform
{
    /// <summary>
    /// Hodnota do textu.
    /// </summary>
    public interface IValue<TValue> : IValue
    {
        /// <summary>
        /// Hodnota.
        /// </summary>
        TValue Value { get; set; }
    }
}
