/*
 * Shop integrations numbered implicitly from 0 in declaration order, so inserting a member shifts
 * later values.
 */
namespace Ralvaro.Platform.Database
{
    public enum IntegrationShopType
    {
        PrestaShop,

        QuareLio,

        MacBook,

        Tectake,

        TipCars,

        Heureka,

        WooCommerce,

        Venda,

        Shoptet,

        AutoESA,

        Zbozi
    }
}
