/*
 * Maps one shipment definition read from v_definition_integration_aukro_shipment, with its
 * cash-on-delivery flag, optional field ids, a setting and its delivery types.
 */
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("v_definition_integration_aukro_shipment")]
    public class IntegrationAukroShipment
    {
        /// <summary>
        /// DatabaseGeneratedOption.None means the database never generates the Id; it has to be
        /// supplied.
        /// </summary>
        [Key, DatabaseGenerated(DatabaseGeneratedOption.None)]
        public int Id { get; set; }


        public string Name { get; set; }


        public bool CashOnDelivery { get; set; }


        public int? FirstPriceFieldId { get; set; }


        public int? NextPriceFieldId { get; set; }


        public int? ItemsInPackageFieldId { get; set; }


        public virtual IntegrationAukroShipmentSetting Setting { get; set; }


        /// <summary>
        /// Delivery types point back through their ShipmentId column; the constructor creates the
        /// HashSet, so a new instance starts with an empty, non-null set.
        /// </summary>
        [ForeignKey("ShipmentId")]
        public virtual HashSet<IntegrationAukroShipmentDeliveryType> DeliveryTypeCollection { get; set; }

        public IntegrationAukroShipment()
        {
            DeliveryTypeCollection = new HashSet<IntegrationAukroShipmentDeliveryType>();
        }
    }
}
