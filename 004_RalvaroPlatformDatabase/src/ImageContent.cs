/*
 * Maps rows of the image_content table, each keyed by ImageId and holding a byte array alongside
 * its Image navigation.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("image_content")]
    public class ImageContent
    {
        [Key] public int ImageId { get; set; }
        public byte[] Value { get; set; }

        public virtual Image Image { get; set; }
    }
}
