namespace Ralvaro.Platform.Database
{
    /// <summary>
    /// Pairs a string product id with a signed quantity change. No table is mapped.
    /// </summary>
    public class IntegrationShopProductToModify
    {
        public string Id { get; set; }
        public int QuantityChange { get; set; }
    }
}
