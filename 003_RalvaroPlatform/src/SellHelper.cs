/*
 * Derives display text and payment checks for sales: a delivery title from a delivery type, a
 * parameter string for a sale item, and the sale's positive payments that still lack a tax
 * invoice.
 */
using Ralvaro.Platform.Database;
using System.Collections.Generic;
using System.Linq;

namespace Ralvaro.Platform
{
    public static class SellHelper
    {
        /// <summary>
        /// Precedence: an explicit Name wins; otherwise a carrier with a parcel type gives the
        /// combined carrier-and-type title, a carrier alone gives its Title, and no carrier gives
        /// an empty string.
        /// </summary>
        public static string GetDeliveryTitle(DeliveryType model)
        {
            if (model.Name != null)
            {
                return model.Name;
            }

            if (model.ParcelCarrier != null)
            {
                if (model.ParcelType != null)
                {
                    return SettingHelper.GetParcelCarrierWithTypeTitle(model.ParcelType);
                }

                return model.ParcelCarrier.Title;
            }

            return string.Empty;
        }

        public static IEnumerable<Payment> GetPaymentsWithoutTaxInvoice(this Sell model)
        {
            // Union merges the sale's own payments with those attached to its tax invoices and
            // drops duplicates, so a payment reachable both ways is returned once; non-positive
            // amounts and payments that already have a tax invoice are filtered out afterwards.
            return model.PaymentCollection.Union(
                    model.InvoiceCollection
                        .Where(x => x.Prefix.Type == Model.InvoiceType.Tax)
                        .SelectMany(x => x.PaymentCollection)
                )
                .Where(x => x.Amount > 0 && x.TaxInvoice == null);
        }

        public static string GetItemParameter(SellItem model)
        {
            var parameters = new List<string>();

            // Only the parent product is added, so the result is the parent's text or an empty
            // string.
            if (model.Product.ParentProduct != null)
            {
                parameters.Add(model.Product.ParentProduct.ToString());
            }

            return string.Join("; ", parameters);
        }

        public static bool HasPaymentsWithoutTaxInvoice(Sell model)
        {
            return GetPaymentsWithoutTaxInvoice(model).Any();
        }
    }
}
