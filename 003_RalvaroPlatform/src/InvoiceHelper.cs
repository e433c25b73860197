/*
 * Computes an invoice's number and, for one VAT rate, the sums of base, VAT and price over the
 * invoice's items, each item weighted by its quantity.
 */
using Ralvaro.Platform.Database;
using Ralvaro.Platform.Database.Factories;
using System.Collections.Generic;
using System.Linq;

namespace Ralvaro.Platform
{
    /// <summary>
    /// Invoice number and sums per VAT rate; items without VAT data belong to no rate.
    /// </summary>
    public static class InvoiceHelper
    {
        public static string GetIdentifier(Invoice invoice)
        {
            return new InvoiceNumberFactory().Create(invoice);
        }

        public static decimal GetBaseValue(Invoice invoice, byte rate)
        {
            // Base is stored per unit, so an item with base 100 and quantity 3 adds 300 to its
            // rate.
            return GetItems(invoice, rate).Sum(x => x.InvoiceItemVat.Base * x.Quantity);
        }

        public static decimal GetVatValue(Invoice invoice, byte rate)
        {
            return GetItems(invoice, rate).Sum(x => x.InvoiceItemVat.Vat * x.Quantity);
        }

        public static decimal GetTotalValue(Invoice invoice, byte rate)
        {
            return GetItems(invoice, rate).Sum(x => x.Price * x.Quantity);
        }

        /// <summary>
        /// Items without InvoiceItemVat are skipped, so they count in none of the three sums; a
        /// rate that no item has gives 0.
        /// </summary>
        private static IEnumerable<InvoiceItem> GetItems(Invoice invoice, byte rate)
        {
            return invoice.ItemCollection.Where(x => x.InvoiceItemVat != null && x.InvoiceItemVat.Rate == rate);
        }
    }
}
