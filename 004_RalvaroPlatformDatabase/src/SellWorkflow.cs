/*
 * Links a source SellStatus to a destination SellStatus. Together the two ids form a composite
 * key, ordered source then destination and set by the application, so each ordered pair can be
 * stored only once.
 */
using Ralvaro.Model;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
	[Table("sell_workflow")]
	public class SellWorkflow
	{
		[Key]
		[DatabaseGenerated(DatabaseGeneratedOption.None)]
		[Column(Order=0)]
		public short IdSourceStatus { get; set; }
		[Key]
		[DatabaseGenerated(DatabaseGeneratedOption.None)]
		[Column(Order=1)]
		public short IdDestinationStatus { get; set; }
		public virtual SellStatus DestinationStatus { get; set; }
		public virtual SellStatus SourceStatus { get; set; }
	}
}
