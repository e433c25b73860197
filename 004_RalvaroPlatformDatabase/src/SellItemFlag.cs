/*
 * Order item flags keyed by item id plus text, so each flag appears at most once per item.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database {
	[Table("sell_item_flag")]
	public class SellItemFlag {
		[Key, Column(Order = 0)]
		public int SellItemId { get; set; }

		[Key, Column(Order = 1)]
		public string Value { get; set; }
	}
}
