/*
 * Maps an image of a product configuration, keyed by configuration id and image id together. Image
 * points to a ProductImage through the ImageId foreign key.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
	/// <summary>
	/// Table("product_configuration_image")
	/// </summary>
	[Table("product_configuration_image")]
	public class ProductConfigurationImage
	{
		[Key, Column(Order = 0)]
		public int ProductConfigurationId { get; set; }
		[Key, Column(Order = 1)]
		public int ImageId { get; set; }

		public virtual ProductConfiguration ProductConfiguration { get; set; }
		/// <summary>
		/// ForeignKey("ImageId")
		/// </summary>
		[ForeignKey("ImageId")]
		public virtual ProductImage Image { get; set; }
	}
}
