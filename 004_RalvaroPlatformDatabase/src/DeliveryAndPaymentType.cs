/*
 * Maps delivery_and_payment_type with a two-part key, delivery type id first and payment type id
 * second. Both are set by the caller because the database generates neither.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    /// <summary>
    /// The marketplace shipment used for one delivery and payment type pair.
    /// </summary>
    [Table("delivery_and_payment_type")]
    public class DeliveryAndPaymentType
    {
        [Key, Column(Order = 0), DatabaseGenerated(DatabaseGeneratedOption.None)]
        public short DeliveryTypeId { get; set; }

        [Key, Column(Order = 1), DatabaseGenerated(DatabaseGeneratedOption.None)]
        public short PaymentTypeId { get; set; }

        /// <summary>
        /// Not nullable, so every delivery and payment pair must name a shipment row, which the
        /// navigation below loads.
        /// </summary>
        public int IntegrationAukroShipmentId { get; set; }

        [ForeignKey("IntegrationAukroShipmentId")]
        public virtual IntegrationAukroShipment IntegrationAukroShipment { get; set; }
    }
}
