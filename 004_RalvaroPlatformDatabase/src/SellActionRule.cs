/*
 * Maps a rule keyed by the action id; its optional condition names an invoice prefix by string id,
 * with navigation to that prefix.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database {
	[Table("sell_action_rule")]
	public class SellActionRule {
		[Key]
		public int ActionId { get; set; }

		public string HasInvoiceWithPrefixId { get; set; }

		[ForeignKey("HasInvoiceWithPrefixId")]
		public virtual Ralvaro.Model.InvoicePrefix HasInvoiceWithPrefix { get; set; }
	}
}
