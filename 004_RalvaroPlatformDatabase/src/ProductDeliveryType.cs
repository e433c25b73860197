/*
 * Maps product_delivery_type, which links a product to a delivery type. The two ids form the key
 * and are set by the caller, and DeliveryType loads the linked type.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("product_delivery_type")]
    public class ProductDeliveryType
    {
        [Key, Column(Order = 0), DatabaseGenerated(DatabaseGeneratedOption.None)]
        public int ProductId { get; set; }

        [Key, Column(Order = 1), DatabaseGenerated(DatabaseGeneratedOption.None)]
        public short DeliveryTypeId { get; set; }

        [ForeignKey("DeliveryTypeId")]
        public virtual DeliveryType DeliveryType { get; set; }
    }
}
