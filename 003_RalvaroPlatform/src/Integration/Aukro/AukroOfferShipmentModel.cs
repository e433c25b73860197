/*
 * Describes one shipment option: its id, the first-item price, the next-item price and the items
 * per package, all copied onto stored item shipments.
 */
namespace Ralvaro.Platform.Integration.Aukro
{
    public class AukroOfferShipmentModel
    {
        #region Properties (4) 

        public int ShipmentId { get; set; }

        public int FirstPrice { get; set; }

        public int NextPrice { get; set; }

        public int ItemsInPackage { get; set; }

        #endregion Properties 
    }
}
