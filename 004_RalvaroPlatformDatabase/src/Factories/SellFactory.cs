/*
 * Builds unsaved sells. The default sell takes its status, payment, delivery and any configured
 * bank account from the first Setting row. It also gets the Czech Republic for both invoicing and
 * postal country, and today's date. The customer and product variants start from that default,
 * then add customer data or one item. The copy variant copies the header, both addresses and
 * contact fields, and can clone items through SellItemFactory.
 */
using System;
using System.Linq;
using Ralvaro.Model;

namespace Ralvaro.Platform.Database.Factories
{
    public class SellFactory : IModelFactory<Sell>
    {
        /// <summary>
        /// One item factory, created per SellFactory and reused by every call.
        /// </summary>
        private readonly SellItemFactory sellItemFactory = new SellItemFactory();

        public Sell Create(Context context)
        {
            Setting setting = context.Setting.First();
            
            Sell result = context.Sell.Create();
            result.IdStatus = setting.SellDefaultStatusId;
            result.Status = setting.SellDefaultStatus;
            result.IdPayment = setting.SellDefaultPaymentTypeId;
            result.PaymentType = setting.SellDefaultPaymentType;
            result.DeliveryType = setting.SellDefaultDeliveryType;
            result.DeliveryTypeId = setting.SellDefaultDeliveryTypeId;
            result.InvCountryCode = CountryCode.CzechRepublic;
            result.PostCountryCode = CountryCode.CzechRepublic;
            result.InvCountry = context.Country.Find(CountryCode.CzechRepublic);
            result.PostCountry = context.Country.Find(CountryCode.CzechRepublic);
            result.DateCreated = DateTime.Today;
            // The bank fields stay unset when no default bank account is configured.
            if (setting.OrderDefaultBankAccount != null)
            {
                result.IdBank = setting.OrderDefaultBankAccount.Id;
                result.Account = setting.OrderDefaultBankAccount.Account;
                result.Bank = setting.OrderDefaultBankAccount.Bank;
                result.BankAccount = setting.OrderDefaultBankAccount;
            }
            return result;
        }

        public Sell Create(CustomerBase source, Context context)
        {
            Sell result = Create(context);
            // Runs after the defaults, so any values Load sets replace them.
            result.Load("customer", source, context);

            return result;
        }

        /// <summary>
        /// Bypasses the defaulted Create, so status, payment, bank and DateCreated come from the
        /// source, not from settings or today. Passing false for includeItemCollection copies only
        /// the header.
        /// </summary>
        public Sell Create(Sell source, Context context, bool includeItemCollection = true)
        {
            Sell sellNew = context.Sell.Create();
            
            sellNew.IdCustomer = source.IdCustomer;
            sellNew.Customer = source.Customer;
            sellNew.IdStatus = source.IdStatus;
            sellNew.Status = source.Status;
            sellNew.DeliveryType = source.DeliveryType;
            sellNew.DeliveryTypeId = source.DeliveryTypeId;
            sellNew.IdPayment = source.IdPayment;
            sellNew.PaymentType = source.PaymentType;
            sellNew.IdBank = source.IdBank;
            sellNew.Account = source.Account;
            sellNew.Bank = source.Bank;
            sellNew.BankAccount = source.BankAccount;
            sellNew.DateCreated = source.DateCreated;
            sellNew.DateSent = source.DateSent;
            sellNew.Variab = source.Variab;
            sellNew.Identifier = source.Identifier;
            sellNew.Note = source.Note;
            
            sellNew.InvCountryCode = source.InvCountryCode;
            sellNew.InvCompany = source.InvCompany;
            sellNew.InvName = source.InvName;
            sellNew.InvSurname = source.InvSurname;
            sellNew.InvStreet = source.InvStreet;
            sellNew.InvCity = source.InvCity;
            sellNew.InvZip = source.InvZip;
            sellNew.InvCountry = source.InvCountry;
            
            sellNew.PostCountryCode = source.PostCountryCode;
            sellNew.PostCompany = source.PostCompany;
            sellNew.PostName = source.PostName;
            sellNew.PostSurname = source.PostSurname;
            sellNew.PostStreet = source.PostStreet;
            sellNew.PostCity = source.PostCity;
            sellNew.PostZip = source.PostZip;
            sellNew.PostCountry = source.PostCountry;
            
            sellNew.Ico = source.Ico;
            sellNew.Dic = source.Dic;
            sellNew.Email = source.Email;
            sellNew.Phone = source.Phone;

            if (includeItemCollection)
            {
                foreach (SellItem item in source.ItemCollection)
                {
                    // Each item is cloned and re-parented to the new sell.
                    SellItem itemCopy = sellItemFactory.Create(item, context);
                    itemCopy.Sell = sellNew;
                    sellNew.ItemCollection.Add(itemCopy);
                }
            }
            return sellNew;
        }

        public Sell Create(Product source, Context context)
        {
            Sell result = Create(context);
            // The default sell gets one item built from the product and linked back to it.
            SellItem item = sellItemFactory.Create(source, context);
            item.Sell = result;
            result.ItemCollection.Add(item);
            return result;
        }
    }
}
