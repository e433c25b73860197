/*
 * Order flags keyed by order id plus text, so one order can't hold the same flag twice.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database {
	[Table("sell_flag")]
	public class SellFlag {
		[Key, Column(Order = 0)]
		public int SellId { get; set; }

		[Key, Column(Order = 1)]
		public string Value { get; set; }
	}
}
