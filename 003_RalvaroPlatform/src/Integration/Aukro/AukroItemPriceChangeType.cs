namespace Ralvaro.Platform.Integration.Aukro
{
    /// <summary>
    /// Declaration order sets the numeric values: Absolute 0, Relative 1, Percentual 2.
    /// </summary>
    public enum AukroItemPriceChangeType
    {
        /// <summary>
        /// ABSOLUTE – Absolutní změna ceny. 
        /// Nastaví cenu na zadanou.
        /// </summary>
        Absolute, 
        
        /// <summary>
        /// RELATIVE – Relativní změna ceny.
        /// Zvýší nebo sníží aktuální cenu o zadanou hodnotu.
        /// </summary>
        Relative, 

        /// <summary>
        /// PERCENTUAL – Procentuální změna ceny.
        /// </summary>
        Percentual
    }
}
