/*
 * Shop sell export modes; None is 0, the default value.
 */
namespace Ralvaro.Platform.Database
{
    public enum IntegrationShopSellExportType
    {
        None = 0,
        Quantity = 1,

        SellUsingCrudApi = 2,

        SellUsingWebService = 3
    }
}
