/*
 * Links an offer to one shipment method with its own prices and package size, inherited from
 * IntegrationAukroShipmentUsage. The row is keyed by offer and shipment, so each method appears at
 * most once per offer. Load fills the row from another entity, chosen by the EntityType string.
 */
using Ralvaro.Model;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("integration_aukro_offer_shipment")]
    public class IntegrationAukroOfferShipment : IntegrationAukroShipmentUsage, ILoadable
    {
        [Key, Column(Order = 0)]
        public int IdOffer { get; set; }

        [Key, Column(Order = 1)]
        public int ShipmentId { get; set; }

        public virtual IntegrationAukroOffer Offer { get; set; }

        [ForeignKey("ShipmentId")]
        public override IntegrationAukroShipment Shipment { get; set; }

        public void Load(string EntityType, object Entity, Model.Context DB)
        {
            // A full copy: keys, prices, package size and both navigations come from another offer
            // shipment. Entity must be an IntegrationAukroOfferShipment, or the cast throws.
            if (EntityType == "shop_aukro_offer_shipment")
            {
                var source = (IntegrationAukroOfferShipment)Entity;
                IdOffer = source.IdOffer;
                ShipmentId = source.ShipmentId;
                PriceFirst = source.PriceFirst;
                PriceNext = source.PriceNext;
                ItemsInPackage = source.ItemsInPackage;
                Offer = source.Offer;
                Shipment = source.Shipment;
            }
            else if (EntityType == "integration_aukro_shipment")
            {
                // The other two entity types set only one navigation each. An unrecognised
                // EntityType leaves the row unchanged.
                Shipment = (IntegrationAukroShipment)Entity;
            }
            else if (EntityType == "shop_aukro_offer")
            {
                Offer = (IntegrationAukroOffer)Entity;
            }
        }
    }
}
