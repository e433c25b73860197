/*
 * Links a shipment template to one shipment method, with the prices and package size from
 * IntegrationAukroShipmentUsage, keyed by template and shipment. Load accepts three entity types,
 * and each fills a different part.
 */
using Ralvaro.Model;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("integration_aukro_shipment_template_shipment")]
    public class IntegrationAukroShipmentTemplateShipment : IntegrationAukroShipmentUsage, ILoadable
    {
        [Key, Column(Order = 0)]
        public int IdTemplate { get; set; }

        [Key, Column(Order = 1)]
        public int ShipmentId { get; set; }


        public virtual IntegrationAukroShipmentTemplate Template { get; set; }

        [ForeignKey("ShipmentId")]
        public override IntegrationAukroShipment Shipment { get; set; }

        public void Load(string EntityType, object Entity, Model.Context DB)
        {
            // A shipment or template entity sets only the matching navigation. An unknown type
            // changes nothing.
            if (EntityType == "integration_aukro_shipment")
            {
                Shipment = (IntegrationAukroShipment)Entity;
            }
            else if (EntityType == "shop_aukro_shipment_template")
            {
                Template = (IntegrationAukroShipmentTemplate)Entity;
            }
            else if (EntityType == "shop_aukro_shipment_template_shipment")
            {
                // Unlike the offer shipment copy, this copies neither the keys nor Template. The
                // caller sets the template separately, as IntegrationAukroShipmentTemplate.Load
                // does before this call.
                var source = (IntegrationAukroShipmentTemplateShipment)Entity;
                PriceFirst = source.PriceFirst;
                PriceNext = source.PriceNext;
                ItemsInPackage = source.ItemsInPackage;
                Shipment = source.Shipment;
            }
        }
    }
}
