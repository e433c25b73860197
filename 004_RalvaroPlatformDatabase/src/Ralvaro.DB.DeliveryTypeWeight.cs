/*
 * Maps one weight threshold and its cost for a delivery type. The composite key allows only one
 * row per type and MaximumWeight.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("delivery_type_weight")]
    public class DeliveryTypeWeight
    {
        [Key]
        [Column(Order = 0)]
        public short DeliveryTypeId { get; set; }

        [Key]
        [Column(Order = 1)]
        public int MaximumWeight { get; set; }

        public int Cost { get; set; }

        [ForeignKey("DeliveryTypeId")]
        public virtual DeliveryType DeliveryType { get; set; }
    }
}
