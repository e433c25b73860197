/*
 * Maps stored image bytes under a key the database generates. The row links to one optional
 * miniature and to shop integration image rows.
 */
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("image")]
    public class Image
    {
        [Key]
        [DatabaseGenerated(DatabaseGeneratedOption.Identity)]
        public int Id { get; set; }
        public byte[] Value { get; set; }

        #region ### Relations ###

        public virtual ImageMiniature ImageMiniature { get; set; }
        public virtual HashSet<IntegrationShopImage> IntegrationShopImageCollection { get; set; }

        #endregion

        public Image()
        {
            IntegrationShopImageCollection = new HashSet<IntegrationShopImage>();
        }
    }
}
