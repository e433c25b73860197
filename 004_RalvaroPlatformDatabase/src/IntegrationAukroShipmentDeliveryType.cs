/*
 * Lists which delivery types a shipment method supports, one row per ShipmentId and DeliveryTypeId
 * pair. The two columns together form the key, so a pair cannot repeat.
 */
using Ralvaro.Model;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("integration_aukro_shipment_delivery_type")]
    public class IntegrationAukroShipmentDeliveryType
    {
        [Key, Column(Order = 0)]
        public int ShipmentId { get; set; }

        [Key, Column(Order = 1)]
        public short DeliveryTypeId { get; set; }

        public virtual IntegrationAukroShipment IntegrationAukroShipment { get; set; }

        [ForeignKey("DeliveryTypeId")]
        public virtual DeliveryType DeliveryType { get; set; }
    }
}
