/*
 * Constant ISO currency code strings for CZK and EUR.
 */
namespace Ralvaro.Platform
{
    public static class CurrencyInfo
    {
        public static class CurrencyCodes
        {
            public const string CZK = "CZK";
            public const string EUR = "EUR";
        }
    }
}
