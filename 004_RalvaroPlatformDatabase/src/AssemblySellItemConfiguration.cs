/*
 * Maps the assembly_sell_item_configuration table. Each row links one sell item to one product
 * configuration through two integer keys and their navigation properties.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
	/// <summary>
	/// Table("assembly_sell_item_configuration")
	/// </summary>
	[Table("assembly_sell_item_configuration")]
	public class AssemblySellItemConfiguration
	{
		public int Id { get; set; }
		public int IdSellItem { get; set; }
		public int IdProductConfiguration { get; set; }

		public virtual SellItem SellItem { get; set; }
		public virtual ProductConfiguration ProductConfiguration { get; set; }
	}
}
