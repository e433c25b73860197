/*
 * Maps a smaller copy of an image, keyed by the same id as its Image row.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("image_miniature")]
    public class ImageMiniature
    {
        [Key]
        public int ImageId { get; set; }

        public byte[] Value { get; set; }

        #region ### Relations ###

        public virtual Image Image { get; set; }

        #endregion
    }
}
