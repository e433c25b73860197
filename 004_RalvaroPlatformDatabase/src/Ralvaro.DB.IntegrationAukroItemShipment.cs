/*
 * Maps shipping terms of a listing. The key is the listing plus ShipmentId. FirstPrice, NextPrice
 * and ItemsInPackage are stored per shipment.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("integration_aukro_item_shipment")]
    public class IntegrationAukroItemShipment
    {
        [Key]
        [Column(Order = 0)]
        public long ItemId { get; set; }
        [Key]
        [Column(Order = 1)]
        public int ShipmentId { get; set; }

        public int FirstPrice { get; set; }
        public int NextPrice { get; set; }
        public int ItemsInPackage { get; set; }
    }
}
