/*
 * Aukro offer iteration modes; None is 0, the default value.
 */
namespace Ralvaro.Platform.Database
{
    public enum IntegrationAukroOfferIterationType
    {
        None = 0,

        IterateStartingQuantity = 1,

        IterateRemainingQuantity = 2
    }
}
