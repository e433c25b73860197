/*
 * Holds fixed two-letter country codes that other code compares against Country.Code.
 */
namespace Ralvaro.Platform.Database
{
    public static class CountryCode
    {
        public static readonly string CzechRepublic = "CZ";
        public static readonly string Slovakia = "SK";
        public static readonly string Poland = "PL";
    }
}
