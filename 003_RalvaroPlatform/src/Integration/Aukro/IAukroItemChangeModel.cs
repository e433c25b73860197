namespace Ralvaro.Platform.Integration.Aukro
{
    /// <summary>
    /// One change applied to Aukro items: a price or a quantity change.
    /// </summary>
    public interface IAukroItemChangeModel
    {
    }
}
