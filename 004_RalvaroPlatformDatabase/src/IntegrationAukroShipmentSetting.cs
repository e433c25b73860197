/*
 * Holds settings for one shipment method: sell status, payment type, first and next price, package
 * size and an extra cost.
 */
using Ralvaro.Model;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("integration_aukro_shipment_setting")]
    public class IntegrationAukroShipmentSetting
    {
        /// <summary>
        /// The database does not generate this Id, so the caller must set it before inserting.
        /// </summary>
        [Key, DatabaseGenerated(DatabaseGeneratedOption.None)]
        public int Id { get; set; }

        public short? SellStatusId { get; set; }

        public short? PaymentTypeId { get; set; }

        /// <summary>
        /// The price and package fields are nullable and use null for "not set". AdditionalCost is
        /// always stored and starts at zero.
        /// </summary>
        public int? FirstPrice { get; set; }

        public int? NextPrice { get; set; }

        public int? ItemsInPackage { get; set; }

        public int AdditionalCost { get; set; }


        public virtual IntegrationAukroShipment IntegrationAukroShipment { get; set; }


        [ForeignKey("SellStatusId")]
        public virtual SellStatus SellStatus { get; set; }


        [ForeignKey("PaymentTypeId")]
        public virtual PaymentType PaymentType { get; set; }
    }
}
