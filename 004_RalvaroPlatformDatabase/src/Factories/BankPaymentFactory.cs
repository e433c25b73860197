/*
 * Builds BankPayment entities through the context's Payment set. Every overload creates the
 * instance and stamps today's date. The Invoice and Sell overloads then copy the amount, payer
 * name, Variab and both key and navigation links from their source. DbSet.Create only constructs
 * the object, so the caller still has to add it to the context before saving.
 */
using Ralvaro.Model;
using System;

namespace Ralvaro.Platform.Database.Factories
{
    public class BankPaymentFactory : IModelFactory<BankPayment>
    {
        public BankPayment Create(Context DB)
        {
            var Result = DB.Payment.Create<BankPayment>();


            InitializePayment(Result, DB);


            return Result;
        }


        public BankPayment Create(Invoice Invoice, Context DB)
        {
            var Result = DB.Payment.Create<BankPayment>();


            InitializePayment(Result, DB);
            MapPayment(Invoice, Result, DB);


            return Result;
        }


        public BankPayment Create(Sell Sell, Context DB)
        {
            var Result = DB.Payment.Create<BankPayment>();


            InitializePayment(Result, DB);
            MapPayment(Sell, Result, DB);


            return Result;
        }


        #region Method - Helper

        private static void InitializePayment(BankPayment result, Context DB)
        {
            // DateTime.Today has its time part at midnight, so payments carry only the date.
            result.Date = DateTime.Today;
        }


        private void MapPayment(Invoice source, BankPayment result, Context DB)
        {
            result.IdInvoice = source.Id;
            result.IdInvoicePrefix = source.IdPrefix;
            result.Amount = source.Value;
            result.Invoice = source;
            // A non-empty company wins; otherwise name and surname are joined with one space, e.g.
            // empty company, name "A" and surname "B" give "A B".
            result.FromName = source.Company != string.Empty ? source.Company : source.Name + " " + source.Surname;

            // Variab comes from the linked Sell; an invoice without a Sell leaves it unset.
            if(source.Sell != null)
            {
                result.Variab = source.Sell.Variab;
            }
            
        }

        private void MapPayment(Sell Source, BankPayment result, Context DB)
        {
            result.IdOrder = Source.Id;
            // Amount is the sell's AmountToPay; FromName follows the same company-or-name rule as
            // for invoices, using the billing fields.
            result.Amount = Source.AmountToPay;
            result.Sell = Source;
            result.FromName = Source.InvCompany != string.Empty ? Source.InvCompany : Source.InvName + " " + Source.InvSurname;
            result.Variab = Source.Variab;
        }

        #endregion
    }
}
