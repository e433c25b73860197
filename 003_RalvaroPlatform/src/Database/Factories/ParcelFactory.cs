/*
 * Builds new Parcel entities with defaults and, through overloads, fills them from a customer, an
 * order, or one of four service records. Every overload starts from Create(context), which sets
 * the Czech Republic country and Created status and, when the Czech Post integration is
 * configured, a default parcel size. The order overload copies the delivery or billing address,
 * contacts, cash on delivery, price, postage, variable symbol and bank details, and adds one
 * parcel unit per product parcel definition. The other overloads only link the source by id and
 * navigation property and then call Load with a fixed relation key.
 */
using Ralvaro.Model;
using Ralvaro.Platform.Database.Factories;
using Ralvaro.Platform.Integration.CzechPost;
using Newtonsoft.Json;
using System;
using System.Linq;
using System.Text.RegularExpressions;

namespace Ralvaro.Platform.Database.Factories
{
    /// <summary>
    /// Tovární třída pro balíkové zásilky.
    /// </summary>
    public class ParcelFactory : IModelFactory<Parcel>
    {
        /// <summary>
        /// Vytvoří novou zásilku.
        /// </summary>
        public Parcel Create(Context context)
        {
            // The parcel comes from the context's Parcel set, and every other overload builds on
            // this instance rather than creating its own.
            Parcel parcel = context.Parcel.Create();

            parcel.CountryCode = CountryCode.CzechRepublic;
            parcel.IdStatus = ParcelStatusType.Created;
            // Country is looked up by the code set just above, so these two assignments must stay
            // in this order.
            parcel.Country = context.Country.Find(parcel.CountryCode);

            // Single() requires exactly one Setting row and throws on zero or several.
            var setting = context.Setting.Single();
            if (setting.IntegrationCzechPostConfiguration != null)
            {
                var czechPostConfiguration = JsonConvert.DeserializeObject<CzechPostConfiguration>(setting.IntegrationCzechPostConfiguration);
                // Only the default size from the integration configuration is copied, and the
                // parcel stores it as its own separate JSON configuration object.
                parcel.Configuration = JsonConvert.SerializeObject(new CzechPostParcelConfiguration { Size = czechPostConfiguration.DefaultParcelSize });
            }

            return parcel;
        }

        /// <summary>
        /// Inicializace podle zákazníka.
        /// </summary>
        public Parcel Create(Customer Source, Context context)
        {
            // Base defaults are applied first, then the customer link, and Load runs last, once
            // both the id and the navigation property are set.
            Parcel Item = Create(context);

            Item.IdCustomer = Source.Id;
            Item.Customer = Source;

            // Načtení vazeb
            Item.Load("customer", Source, context);

            return Item;
        }

        /// <summary>
        /// Inicializace podle objednávky.
        /// </summary>
        public Parcel Create(Sell source, Context context)
        {
            Parcel Item = Create(context);

            // Převzetí udajů z dodací adresy, pokud jsou vyplněny. V opačném případě se vezmou z fakturační adresy.
            if ((source.PostStreet + source.PostCity + source.PostZip) != String.Empty)
            {
                // Delivery address branch, taken when street, city and zip together are non-empty;
                // because C# string concatenation treats null as empty, three null fields fall
                // through to the billing address.
                Item.Company = source.PostCompany;
                Item.Name = source.PostName;
                Item.Surname = source.PostSurname;
                Item.Street = source.PostStreet;
                Item.Zip = source.PostZip;
                Item.City = source.PostCity;
            }
            else
            {
                // Billing address branch, used when the delivery street, city and zip are all
                // empty or null, e.g. an order that has only an invoice address.
                Item.Company = source.InvCompany;
                Item.Name = source.InvName;
                Item.Surname = source.InvSurname;
                Item.Street = source.InvStreet;
                Item.Zip = source.InvZip;
                Item.City = source.InvCity;
            }

            // Kontaktní telefon a e-mail
            Item.Phone = source.Phone;
            Item.Email = source.Email;

            // Dobírka
            if (source.IdPayment == 2)
                Item.Cash = source.AmountToPay;

            // GetPrice receives the order's price and the context. The postage summed next covers
            // only items of type Postage, e.g. lines of 89 × 1 and 50 × 2 give 189.
            Item.Price = Item.GetPrice(source.Price, context);

            // Převzetí poštovného
            Item.Postage = source.ItemCollection.Where(x => x.Type == SellItemType.Postage).Sum(x => x.Price * x.QuantityWithoutConfiguration);

            // Výpočet variabilního symbolu
            Item.Variab = GetVariab(source, context);

            // Účet a banka pochází z objednávky
            Item.Account = source.Account;
            Item.Bank = source.Bank;

            // source.DeliveryType is dereferenced directly, so an order without a delivery type
            // throws here.
            Item.ParcelCarrier = source.DeliveryType.ParcelCarrier;
            Item.ParcelType = source.DeliveryType.ParcelType;

            var setting = context.Setting.First();

            // Naplnění jednotek balíkové zásilky
            foreach (SellItem SellItem in source.ItemCollection)
            {
                // Items without a product add no units. For each product, one unit is created per
                // product parcel definition regardless of the item quantity, so an item with
                // quantity 3 and one definition yields one unit.
                if (SellItem.Product != null)
                {
                    foreach (var ProductParcel in SellItem.Product.ParcelCollection)
                    {
                        var parcelUnit = context.ParcelUnit.Create();

                        // Size and weight values are copied together with their units, and the
                        // unit also keeps a reference to its product parcel definition.
                        parcelUnit.Parcel = Item;
                        parcelUnit.ProductParcel = ProductParcel;
                        parcelUnit.SizeDepth = ProductParcel.SizeDepth;
                        parcelUnit.SizeHeight = ProductParcel.SizeHeight;
                        parcelUnit.SizeWidth = ProductParcel.SizeWidth;
                        parcelUnit.SizeUnit = ProductParcel.SizeUnit;
                        parcelUnit.Weight = ProductParcel.Weight;
                        parcelUnit.WeightUnit = ProductParcel.WeightUnit;
                        Item.Units.Add(parcelUnit);
                    }
                }
            }

            // The order link is set last, after all values have been taken from the order.
            Item.IdOrder = source.Id;
            Item.Sell = source;

            return Item;
        }

        /// <summary>
        /// Inicializace podle servisu.
        /// </summary>
        public Parcel Create(CustomerServis source, Context context)
        {
            // Same pattern as the customer overload: defaults, then the link by id and navigation
            // property, then Load with the "servis_customer" key. The three overloads below differ
            // only in the linked property and the key.
            Parcel Item = Create(context);

            Item.IdServisCustomer = source.Id;
            Item.ServisCustomer = source;

            // Načtení vazeb
            Item.Load("servis_customer", source, context);

            return Item;
        }

        /// <summary>
        /// Inicializace podle potisu.
        /// </summary>
        public Parcel Create(CustomerServisBulk source, Context context)
        {
            Parcel Item = Create(context);

            Item.IdServisCustomerBulk = source.Id;
            Item.ServisCustomerBulk = source;

            // Načtení vazeb
            Item.Load("servis_customer_bulk", source, context);

            return Item;
        }

        /// <summary>
        /// Inicializace podle servisu.
        /// </summary>
        public Parcel Create(DealerServis source, Context context)
        {
            Parcel Item = Create(context);

            Item.IdServisDealer = source.Id;
            Item.ServisDealer = source;

            // Načtení vazeb
            Item.Load("servis_dealer", source, context);

            return Item;
        }

        /// <summary>
        /// Inicializace podle potisu.
        /// </summary>
        public Parcel Create(DealerServisBulk source, Context context)
        {
            Parcel Item = Create(context);

            Item.IdServisDealerBulk = source.Id;
            Item.ServisDealerBulk = source;

            // Načtení vazeb
            Item.Load("servis_dealer_bulk", source, context);

            return Item;
        }

        /// <summary>
        /// Chooses the variable symbol by the ParcelVariabSource setting, which is read afresh with
        /// First() and throws when no Setting row exists.
        /// </summary>
        private string GetVariab(Sell source, Context context)
        {
            switch (context.Setting.First().ParcelVariabSource)
            {
                case Setting.ParcelVariabSourceType.Order:
                    return source.Variab;
                case Setting.ParcelVariabSourceType.Invoice:
                    // When the order has several invoices, the newest by DateCreated is used.
                    var invoice = source.InvoiceCollection.OrderByDescending(x => x.DateCreated).FirstOrDefault();
                    if (invoice != null)
                    {
                        var invoiceNumberFactory = new InvoiceNumberFactory();
                        var invoiceNumber = invoiceNumberFactory.Create(invoice);
                        // RightToLeft makes the match the last run of digits in the formatted
                        // number, e.g. "FA12-0345" gives "0345"; if there are no digits, the match
                        // value is an empty string.
                        var invoiceNumberMatch = Regex.Match(invoiceNumber, @"\d+", RegexOptions.RightToLeft);
                        return invoiceNumberMatch.Value;
                    }
                    break;
            }

            // Reached when no invoice exists or the setting holds any other value, which leaves
            // the parcel with an empty variable symbol.
            return string.Empty;
        }
    }
}
