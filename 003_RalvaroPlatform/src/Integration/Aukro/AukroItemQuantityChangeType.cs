namespace Ralvaro.Platform.Integration.Aukro
{
    /// <summary>
    /// Absolute is 0 and Relative is 1, following declaration order.
    /// </summary>
    public enum AukroItemQuantityChangeType
    {
        /// <summary>
        /// ABSOLUTE - Absolutní změna množství. Nastaví množství v kusech na zadané. Buyout cena se nemění!
        /// </summary> 
        Absolute,

        /// <summary>
        /// RELATIVE - Relativní změna množství. Zvýší nebo sníží aktuální množství o uvedené v kusech.
        /// </summary> 
        Relative
    }
}
