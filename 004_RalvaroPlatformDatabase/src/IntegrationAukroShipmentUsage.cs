/*
 * Base for rows that attach a shipment method to an owner with per-use prices; subclasses supply
 * the mapped Shipment.
 */
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    public abstract class IntegrationAukroShipmentUsage
    {
        public abstract IntegrationAukroShipment Shipment { get; set; }

        public string Title
        {
            get
            {
                // Reads through Shipment, so Shipment must be set or loaded first.
                return Shipment.Name;
            }
        }

        public bool CashOnDelivery
        {
            get
            {
                return this.Shipment.CashOnDelivery;
            }
        }

        public decimal PriceFirst { get; set; }

        public decimal PriceNext { get; set; }

        /// <summary>
        /// A new row counts one item per package.
        /// </summary>
        public int ItemsInPackage { get; set; } = 1;
    }
}
