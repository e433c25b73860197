/*
 * Maps one image of a listing. The key is the listing id plus Sequence. An image may be a stored
 * Image through the nullable ImageId, or a Url.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("integration_aukro_item_image")]
    public class IntegrationAukroItemImage
    {
        [Key]
        [Column(Order = 0)]
        public long IntegrationAukroItemId { get; set; }
        [Key]
        [Column(Order = 1)]
        public short Sequence { get; set; }

        public int? ImageId { get; set; }
        public string Url { get; set; }

        #region ### Relations ###

        [ForeignKey("ImageId")]
        public virtual Image Image { get; set; }

        #endregion
    }
}
