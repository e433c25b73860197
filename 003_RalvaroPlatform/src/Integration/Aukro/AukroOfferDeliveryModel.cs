/*
 * Holds an offer's delivery data. The listing handler copies its bank-payment flag and shipment
 * options onto a stored item.
 */
using System.Collections.Generic;

namespace Ralvaro.Platform.Integration.Aukro
{
    public class AukroOfferDeliveryModel
    {
        #region Properties (3) 

        public bool BankPaymentEnabled { get; set; }

        public bool InternationalShippingEnabled { get; set; }

        public IEnumerable<AukroOfferShipmentModel> ShipmentCollection { get; set; }

        #endregion Properties 
    }
}
