/*
 * Builds unsaved cash payments. Every path first sets today's date and the Czech Republic country.
 * It can then overwrite the amount, links and contact fields from an invoice, or from a sell's
 * invoicing address, so a mapped country replaces the default.
 */
using System;
using Ralvaro.Model;

namespace Ralvaro.Platform.Database.Factories
{
    public class CashPaymentFactory : IModelFactory<CashPayment>
    {
        public CashPayment Create(Context DB)
        {
            // Create<CashPayment> makes the derived type through the Payment set, so cash payments
            // are created as Payment entities.
            CashPayment result = DB.Payment.Create<CashPayment>();
            InitializePayment(result, DB);
            return result;
        }

        public CashPayment Create(Invoice Invoice, Context DB)
        {
            CashPayment result = DB.Payment.Create<CashPayment>();
            InitializePayment(result, DB);
            MapPayment(Invoice, result, DB);
            return result;
        }

        public CashPayment Create(Sell Sell, Context DB)
        {
            CashPayment result = DB.Payment.Create<CashPayment>();
            InitializePayment(result, DB);
            MapPayment(Sell, result, DB);
            return result;
        }

        /// <summary>
        /// Shared defaults; callers run this before mapping so source values take precedence.
        /// </summary>
        private void InitializePayment(CashPayment result, Context DB)
        {
            result.Date = DateTime.Today;
            result.CountryCode = CountryCode.CzechRepublic;
            result.Country = DB.Country.Find(result.CountryCode);
        }

        /// <summary>
        /// Links the payment to the invoice by both key parts, id and prefix, and by navigation
        /// property; the amount is the invoice's whole Value.
        /// </summary>
        private void MapPayment(Invoice source, CashPayment result, Context DB)
        {
            result.IdInvoice = source.Id;
            result.IdInvoicePrefix = source.IdPrefix;
            result.Amount = source.Value;
            result.Invoice = source;
            result.CountryCode = source.CountryCode;
            result.Company = source.Company;
            result.Name = source.Name;
            result.Surname = source.Surname;
            result.Street = source.Street;
            result.City = source.City;
            result.Zip = source.Zip;
            result.Country = source.Country;
            result.Email = source.Email;
            result.Phone = source.Phone;
        }

        /// <summary>
        /// Uses the sell's Inv* invoicing address, not the Post* one, and takes AmountToPay as the
        /// amount; the order link uses the sell's Id.
        /// </summary>
        private void MapPayment(Sell Source, CashPayment result, Context DB)
        {
            result.IdOrder = Source.Id;
            result.Amount = Source.AmountToPay;
            result.Sell = Source;
            result.CountryCode = Source.InvCountryCode;
            result.Company = Source.InvCompany;
            result.Name = Source.InvName;
            result.Surname = Source.InvSurname;
            result.Street = Source.InvStreet;
            result.City = Source.InvCity;
            result.Zip = Source.InvZip;
            result.Country = Source.InvCountry;
            result.Email = Source.Email;
            result.Phone = Source.Phone;
        }
    }
}
