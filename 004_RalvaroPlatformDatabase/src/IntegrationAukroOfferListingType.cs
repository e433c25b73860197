/*
 * Aukro offer listing modes; None is 0, the default value.
 */
namespace Ralvaro.Platform.Database
{
    public enum IntegrationAukroOfferListingType
    {
        None = 0,

        Automatic = 1,

        OneTime = 2,

        AutomaticStock = 3
    }
}
