/*
 * A shipment template bundles shipment methods under shared delivery and payment flags. Load
 * copies another template into this one, creating fresh child rows rather than reusing the
 * source's rows. Any other entity type leaves the template unchanged.
 */
using Ralvaro.Model;
using System.ComponentModel;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("integration_aukro_shipment_template")]
    public class IntegrationAukroShipmentTemplate : IntegrationAukroShipmentTemplateBase, ILoadable
    {
        public IntegrationAukroShipmentTemplate()
        {
            ShipmentCollection = new BindingList<IntegrationAukroShipmentTemplateShipment>();
        }

        public virtual BindingList<IntegrationAukroShipmentTemplateShipment> ShipmentCollection { get; set; }

        public void Load(string EntityType, object Entity, Model.Context DB)
        {
            if (EntityType == "shop_aukro_shipment_template")
            {
                var source = (IntegrationAukroShipmentTemplate)Entity;
                Title = source.Title;
                DeliveryWhoPays = source.DeliveryWhoPays;
                DeliveryAbroad = source.DeliveryAbroad;
                PaymentPre = source.PaymentPre;
                Sequence = source.Sequence;
                foreach (IntegrationAukroShipmentTemplateShipment sourceShipment in source.ShipmentCollection)
                {
                    // Each copy is created through the context's set and first pointed at this
                    // template, since the same EntityType sets Template. It then receives the
                    // source row's prices, package size and shipment. Source and copy therefore
                    // never share a child row; key columns such as IdTemplate are not copied.
                    IntegrationAukroShipmentTemplateShipment shipment = ((Context)DB).IntegrationAukroShipmentTemplateShipment.Create();
                    shipment.Load(EntityType, this, DB);
                    shipment.Load("shop_aukro_shipment_template_shipment", sourceShipment, DB);
                    ShipmentCollection.Add(shipment);
                }
            }
        }
    }
}
