/*
 * Maps an image attached to an Aukro offer. The offer id and image id together form the composite
 * key, so one offer can hold a given image only once.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
	/// <summary>
	/// Table("integration_aukro_offer_image")
	/// </summary>
	[Table("integration_aukro_offer_image")]
	public class IntegrationAukroOfferImage
	{
		[Key, Column(Order = 0)]
		public int IntegrationAukroOfferId { get; set; }
		[Key, Column(Order = 1)]
		public int ImageId { get; set; }
		public short Sequence { get; set; }

		/// <summary>
		/// ForeignKey("ImageId")
		/// </summary>
		[ForeignKey("ImageId")]
		public virtual Image Image { get; set; }
		public virtual IntegrationAukroOffer IntegrationAukroOffer { get; set; }
	}
}
