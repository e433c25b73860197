/*
 * One component of a shop product's configuration: a quantity of an optional local Product, keyed
 * by shop and id.
 */
using System.ComponentModel.DataAnnotations.Schema;
using System.ComponentModel.DataAnnotations;

namespace Ralvaro.Platform.Database
{
    [Table("integration_shop_product_configuration")]
    public class IntegrationShopProductConfiguration
    {
        [Key, Column(Order = 0)]
        public int ShopId { get; set; }

        [Key, Column(Order = 1)]
        public int Id { get; set; }

        /// <summary>
        /// Holds the string Id of the owning IntegrationShopProduct within the same ShopId.
        /// </summary>
        public string IntegrationShopProductId { get; set; }

        public int? ProductId { get; set; }

        public int Quantity { get; set; }

        public virtual IntegrationShopProduct IntegrationShopProduct { get; set; }

        [ForeignKey("ProductId")]
        public virtual Product Product { get; set; }
    }
}
