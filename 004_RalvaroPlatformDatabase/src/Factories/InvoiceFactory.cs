/*
 * Builds invoices from a sell or from another invoice, with behaviour driven by the prefix type.
 * Create sets the id, prefix, today's dates, a 14-day due date and Czech Republic defaults. The
 * other paths copy the billing address and rebuild items through InvoiceItemFactory, which prices
 * each line for the prefix type. A tax invoice comes from an untaxed proforma on the sell if one
 * exists, otherwise from the sell itself, and gets a balancing line when its total differs from
 * the payment.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using Ralvaro.Model;

namespace Ralvaro.Platform.Database.Factories
{
    public class InvoiceFactory
    {
        #region Helper factories
        /// <summary>
        /// Helpers shared by all calls: ItemFactory copies and prices lines, NumberFactory formats
        /// invoice numbers used in line titles.
        /// </summary>
        private InvoiceItemFactory ItemFactory = new InvoiceItemFactory();
        private InvoiceNumberFactory NumberFactory = new InvoiceNumberFactory();
        #endregion

        #region Create methods
        /// <summary>
        /// The id is taken as given and paired with the prefix; no numbering happens here.
        /// </summary>
        public Invoice Create(int id, InvoicePrefix prefix, Context context)
        {
            Invoice result = context.Invoice.Create();
            InitializeInvoice(id, prefix, result, context);
            result.CountryCode = CountryCode.CzechRepublic;
            result.Country = context.Country.Find(result.CountryCode);
            return result;
        }

        public Invoice CreateBySell(int id, InvoicePrefix prefix, Sell source, Context context)
        {
            Invoice result = Create(id, prefix, context);
            MapInvoice(source, result);
            // For proforma prefixes, discount and postage lines are left out; other types
            // copy every line.
            var items = source.ItemCollection.Where(x => prefix.Type != InvoiceType.Proforma || (x.Type != SellItemType.Discount && x.Type != SellItemType.Postage));
            foreach (SellItem item in items)
            {
                InvoiceItem itemCopy = ItemFactory.Create(item, prefix.Type, context);
                itemCopy.Invoice = result;
                result.ItemCollection.Add(itemCopy);
            }

            // Only the Invoice prefix type deducts earlier tax invoices; proforma, tax and credit
            // results keep just the copied lines.
            if (prefix.Type == InvoiceType.Invoice)
            {
                CalculateDifferenceForInvoice(source, result, context);
            }
            return result;
        }

        public Invoice CreateByInvoice(int id, InvoicePrefix prefix, Invoice source, Context context)
        {
            Invoice result = Create(id, prefix, context);
            MapInvoice(source, result);
            // Lines pass through ItemFactory with the new prefix type, so under a credit prefix
            // every copied price is negated.
            foreach (InvoiceItem item in source.ItemCollection)
            {
                InvoiceItem itemCopy = ItemFactory.Create(item, prefix.Type, context);
                itemCopy.Invoice = result;
                result.ItemCollection.Add(itemCopy);
            }
            return result;
        }

        public Invoice CreateTaxInvoice(int id, InvoicePrefix prefix, Sell sell, Payment payment, Context context)
        {
            Invoice result = null;
            // Picks the first proforma on the sell whose payments all lack a tax invoice; a
            // proforma with no payments qualifies because All is true on an empty set.
            Invoice proforma = sell.InvoiceCollection.FirstOrDefault(x => x.Prefix.Type == InvoiceType.Proforma && x.PaymentCollection.All(p => p.TaxInvoice is null));
            if (proforma != null)
            {
                result = CreateTaxInvoiceByProforma(id, prefix, payment, context, proforma);
            }
            else
            {
                result = CreateTaxInvoiceBySell(id, prefix, sell, payment, context);
            }
            return result;
        }

        private Invoice CreateTaxInvoiceByProforma(int id, InvoicePrefix prefix, Payment payment, Context context, Invoice proforma)
        {
            Invoice result = CreateByInvoice(id, prefix, proforma, context);
            if (result.Value != payment.Amount)
            {
                IncludeTaxInvoiceDifference(result, "Vyrovnání zálohové faktury", payment.Amount - result.Value, context);
            }
            // Records which payment this tax invoice covers.
            result.TaxedPayment = payment;
            return result;
        }

        private Invoice CreateTaxInvoiceBySell(int id, InvoicePrefix prefix, Sell sell, Payment payment, Context context)
        {
            Invoice result = CreateBySell(id, prefix, sell, context);
            if (result.Value != payment.Amount)
            {
                IncludeTaxInvoiceDifference(result, "Vyrovnání daňového dokladu", payment.Amount - result.Value, context);
            }
            result.TaxedPayment = payment;
            return result;
        }

        private void CalculateDifferenceForInvoice(Sell source, Invoice result, Context context)
        {
            // Selects the sell's tax-type invoices that no credit invoice on the same sell names
            // as its Source. ReferenceEquals compares object identity, so only the same loaded
            // instance counts as a match.
            IEnumerable<Invoice> proformas = source.InvoiceCollection.Where(x => x.Prefix.Type == InvoiceType.Tax && !source.InvoiceCollection.Any(y => y.Prefix.Type == InvoiceType.Credit && ReferenceEquals(y.Source, x)));
            foreach(Invoice proforma in proformas)
            {
                InvoiceItem item = context.InvoiceItem.Create();
                // The title carries the deducted invoice's formatted number, that is, its prefix
                // id followed by the zero-padded id.
                item.Title = "Odpočet daňového dokladu " + NumberFactory.Create(proforma);
                // Subtracts the deducted invoice's full Value from the new invoice's total.
                item.Price = -proforma.Value;
                item.Quantity = 1;
                // A VAT record is added only when the owner pays VAT, at a fixed 21% included
                // rate. For example, a price of -1210 gives a base of -1000 and VAT of -210.
                if (context.Setting.First().OwnerIsVatPayer)
                {
                    InvoiceItemVat vat = context.InvoiceItemVat.Create();
                    vat.Base = item.Price / 1.21M;
                    vat.IsIncluded = true;
                    vat.Rate = 21;
                    vat.Vat = item.Price - vat.Base;
                    vat.InvoiceItem = item;
                    item.InvoiceItemVat = vat;
                }
                result.ItemCollection.Add(item);
            }
        }

        /// <summary>
        /// Adds one line worth the difference. For example, a Value of 1000 and a payment of 1210
        /// give 210; if the owner pays VAT, the base is 210 / 1.21 ≈ 173.55 and VAT ≈ 36.45. A
        /// negative difference produces a negative line.
        /// </summary>
        private void IncludeTaxInvoiceDifference(Invoice result, string title, decimal difference, Context context)
        {
            InvoiceItem item = context.InvoiceItem.Create();
            item.Title = title;
            item.Price = difference;
            item.Quantity = 1;
            if (context.Setting.First().OwnerIsVatPayer)
            {
                InvoiceItemVat itemVat = context.InvoiceItemVat.Create();
                itemVat.Base = item.Price / 1.21M;
                itemVat.IsIncluded = true;
                itemVat.Rate = 21;
                itemVat.Vat = item.Price - itemVat.Base;
                itemVat.InvoiceItem = item;
                item.InvoiceItemVat = itemVat;
            }
            result.ItemCollection.Add(item);
        }
        #endregion

        #region Map methods
        /// <summary>
        /// DateCreated and DateTaxed are both today; DateDue falls 14 days after creation.
        /// </summary>
        private void InitializeInvoice(int id, InvoicePrefix prefix, Invoice destination, Context context)
        {
            destination.Id = id;
            destination.IdPrefix = prefix.Id;
            destination.Prefix = prefix;
            destination.DateCreated = DateTime.Today;
            destination.DateTaxed = DateTime.Today;
            destination.DateDue = destination.DateCreated.AddDays(14);
        }

        /// <summary>
        /// If the source invoice belongs to a sell, the address comes from the sell's current
        /// invoicing fields rather than from the invoice's own. Otherwise the invoice's fields are
        /// copied. The sell link, possibly null, is copied in both cases.
        /// </summary>
        private void MapInvoice(Invoice source, Invoice destination)
        {
            if (source.Sell != null)
            {
                destination.CountryCode = source.Sell.InvCountryCode;
                destination.Company = source.Sell.InvCompany;
                destination.Name = source.Sell.InvName;
                destination.Surname = source.Sell.InvSurname;
                destination.Street = source.Sell.InvStreet;
                destination.City = source.Sell.InvCity;
                destination.Zip = source.Sell.InvZip;
                destination.Country = source.Sell.InvCountry;
                destination.Ico = source.Sell.Ico;
                destination.Dic = source.Sell.Dic;
            }
            else
            {
                destination.CountryCode = source.CountryCode;
                destination.Company = source.Company;
                destination.Name = source.Name;
                destination.Surname = source.Surname;
                destination.Street = source.Street;
                destination.City = source.City;
                destination.Zip = source.Zip;
                destination.Country = source.Country;
                destination.Ico = source.Ico;
                destination.Dic = source.Dic;
            }
            destination.Sell = source.Sell;
        }

        /// <summary>
        /// Takes the invoicing (Inv*) address, not the postal one, and links the sell.
        /// </summary>
        private void MapInvoice(Sell source, Invoice destination)
        {
            destination.CountryCode = source.InvCountryCode;
            destination.Company = source.InvCompany;
            destination.Name = source.InvName;
            destination.Surname = source.InvSurname;
            destination.Street = source.InvStreet;
            destination.City = source.InvCity;
            destination.Zip = source.InvZip;
            destination.Country = source.InvCountry;
            destination.Ico = source.Ico;
            destination.Dic = source.Dic;
            destination.Sell = source;
        }
        #endregion
    }
}
