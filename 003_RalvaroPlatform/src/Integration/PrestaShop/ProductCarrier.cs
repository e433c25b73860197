/*
 * Holds one product_carrier row: a product id paired with a carrier reference id.
 */
namespace Ralvaro.Platform.Integration.PrestaShop
{
    public class ProductCarrier
    {
        public ProductCarrier()
        {
        }

        public int id_product { get; set; }
        public int id_carrier_reference { get; set; }
    }
}
