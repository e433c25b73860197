/*
 * Maps the product_availability lookup table: a byte key referenced by
 * Product.ProductAvailabilityId, a title, and minimum and maximum day counts, each limited to
 * 0–255.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [global::System.ComponentModel.DataAnnotations.Schema.Table("product_availability")]
    public class ProductAvailability
    {
        #region Database columns
        [System.ComponentModel.DataAnnotations.Key]
        public byte Id { get; set; }
        public string Title { get; set; }
        public byte MinimalDaysCount { get; set; }
        public byte MaximalDaysCount { get; set; }
        #endregion
    }
}
