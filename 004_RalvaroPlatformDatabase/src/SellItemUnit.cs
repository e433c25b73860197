using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database {
	[Table("sell_item_unit")]
	public class SellItemUnit {
		/// <summary>
		/// Composite key links an item to a unit; each pair is stored once.
		/// </summary>
		[Key, Column(Order = 0)]
		public int SellItemId { get; set; }

		[Key, Column(Order = 1)]
		public int ProductUnitId { get; set; }

		public virtual SellItem SellItem { get; set; }

        public virtual ProductUnit ProductUnit { get; set; }

        // The unit's serial number and grade, for the grid of the item's units.
        public string Value => ProductUnit.Value;

        public string GradeName => ProductUnit.GradeName;
    }
}
