/*
 * Configuration row for an order item with a quantity that defaults to 1; the explicit interface
 * property maps the generic trade item id onto IdSellItem.
 */
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database {
	[Table("sell_item_configuration")]
	public class SellItemConfiguration : ITradeItemConfiguration {
		public int Id { get; set; }

		public short Quantity { get; set; } = 1;

		public int IdSellItem { get; set; }

		public virtual SellItem SellItem { get; set; }

		// mapping

		int ITradeItemConfiguration.IdTradeItem { get { return IdSellItem; } set { IdSellItem = value; } }
	}
}
