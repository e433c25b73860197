/*
 * Maps a product action row; the nullable shop id is the foreign key behind the navigation to an
 * integration shop.
 */
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database {
	[Table("product_action")]
	public class ProductAction {
		public int Id { get; set; }
		public bool Automatic { get; set; }

		public int? CreateIntegrationShopProductByShopId { get; set; }

		[ForeignKey("CreateIntegrationShopProductByShopId")]
		public virtual IntegrationShop CreateIntegrationShopProductByShop { get; set; }
	}
}
