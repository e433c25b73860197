/*
 * Carries a product's category id (nullable), description, price and reference.
 */
namespace Ralvaro.Platform.Integration.PrestaShop
{
    public class PrestaShopProductContent
    {
        public int? CategoryId { get; set; }
        public string Description { get; set; }
        public decimal Price { get; set; }
        public string Reference { get; set; }
    }
}
