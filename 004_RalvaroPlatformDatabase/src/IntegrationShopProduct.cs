/*
 * A product as listed in an external shop, keyed by shop and a string id. It can be mapped to a
 * local Assembly or Product, and it owns sets of configurations and images.
 */
using System.ComponentModel.DataAnnotations.Schema;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;

namespace Ralvaro.Platform.Database
{
    [Table("integration_shop_product")]
    public class IntegrationShopProduct
    {
        [Key, Column(Order = 0)]
        public int ShopId { get; set; }

        /// <summary>
        /// The id is a string, so product ids from the shop are stored as given. They are unique
        /// only together with ShopId.
        /// </summary>
        [Key, Column(Order = 1)]
        public string Id { get; set; }

        public int? AssemblyId { get; set; }

        public int? ProductId { get; set; }

        [StringLength(256)]
        public string Title { get; set; } = string.Empty;

        public string Content { get; set; }

        public int Quantity { get; set; }

        public bool Enabled { get; set; } = true;

        [ForeignKey("AssemblyId")]
        public virtual Assembly Assembly { get; set; }

        public virtual Product Product { get; set; }

        public virtual HashSet<IntegrationShopProductConfiguration> ConfigurationCollection { get; set; }

        public virtual HashSet<IntegrationShopImage> ImageCollection { get; set; }

        /// <summary>
        /// Both sets start empty, so new products can take configurations and images without null
        /// checks.
        /// </summary>
        public IntegrationShopProduct()
        {
            ConfigurationCollection = new HashSet<IntegrationShopProductConfiguration>();
            ImageCollection = new HashSet<IntegrationShopImage>();
        }
    }
}
