/*
 * Maps a delivery method: a name, a base cost, an enabled flag and a sort Sequence. It can point
 * to a parcel carrier and parcel type and has per-weight cost rows. It is also linked to
 * marketplace shipment entries, and IntegrationAukroDefault flags the method as a default for that
 * integration.
 */
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("delivery_type")]
    public class DeliveryType
    {
        [Key]
        public short Id { get; set; }

        [StringLength(64)]
        public string Name { get; set; }

        /// <summary>
        /// Both carrier and parcel type ids are nullable, so a delivery type can exist without
        /// either.
        /// </summary>
        public short? ParcelCarrierId { get; set; }

        public int? ParcelTypeId { get; set; }
        public int Cost { get; set; }
        public bool Enabled { get; set; }
        public int Sequence { get; set; }
        public bool IntegrationAukroDefault { get; set; }

        [ForeignKey("ParcelCarrierId")]
        public virtual ParcelCarrier ParcelCarrier { get; set; }

        [ForeignKey("ParcelTypeId")]
        public virtual ParcelType ParcelType { get; set; }

        public virtual HashSet<DeliveryTypeWeight> WeightCollection { get; set; }
        public virtual HashSet<IntegrationAukroShipmentDeliveryType> IntegrationAukroShipmentCollection { get; set; }

        /// <summary>
        /// Starts both collections empty, so weight rows and shipment links can be added without a
        /// null check.
        /// </summary>
        public DeliveryType()
        {
            WeightCollection = new HashSet<DeliveryTypeWeight>();
            IntegrationAukroShipmentCollection = new HashSet<IntegrationAukroShipmentDeliveryType>();
        }
    }
}
