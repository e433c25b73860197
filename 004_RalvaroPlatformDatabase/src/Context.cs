/*
 * Extends the base model context with the database's entity sets and relationship mapping, maps
 * view names to entity sets, caches view tables for a fixed list of views, and wraps several
 * stored procedures. Before the first instance is used, the static constructor adds a charset
 * alias to the MySQL driver. Each constructor then turns off database initialization, sets a
 * 300-second command timeout and creates an empty view cache for that instance. GetViewTable asks
 * GetCacheGuidAsync for a value per view and drops that view's stored tables whenever the value
 * changes. Several procedure wrappers await GetCacheGuidAsync on named keys before running their
 * procedure.
 */
using System;
using System.Collections.Generic;
using System.Data.Entity;
using System.Data.Entity.Core.EntityClient;
using System.Data.Entity.Infrastructure;
using System.Configuration;
using System.Linq;
using System.Runtime.Remoting.Messaging;
using Ralvaro.Platform.Database.Views;
using System.Threading.Tasks;
using System.Data;

namespace Ralvaro.Platform.Database
{
    public class Context : Ralvaro.Model.Context
    {
        /// <summary>
        /// View tables cached per view name, each holding the last value returned by
        /// GetCacheGuidAsync and the tables fetched while that value held. It belongs to one
        /// context instance, so the cache lives exactly as long as the context.
        /// </summary>
        readonly IDictionary<string, ViewCache> _cache;

        /// <summary>
        /// Only these view names go through the cache in GetViewTable; any other name always
        /// reaches the base query. The LINQ Contains call compares strings exactly, so "Invoice"
        /// would not match "invoice".
        /// </summary>
        readonly IEnumerable<string> _cacheView = new string[] { "invoice", "parcel", "product", "sell", "integration_aukro_offer" };

        public virtual DbSet<Assembly> Assembly { get; set; }
        public virtual DbSet<AssemblyProduct> AssemblyProduct { get; set; }
        public virtual DbSet<BankPayment> BankPayment { get; set; }
        public virtual DbSet<Buy> Buy { get; set; }
        public virtual DbSet<BuyItem> BuyItem { get; set; }
        public virtual DbSet<BuyItemUnit> BuyItemUnit { get; set; }
        public virtual DbSet<BuyStatus> BuyStatus { get; set; }
        public virtual DbSet<Category> Category { get; set; }
        public virtual DbSet<CashPayment> CashPayment { get; set; }
        public virtual DbSet<Country> Country { get; set; }
        public virtual DbSet<Customer> Customer { get; set; }
        public virtual DbSet<CustomerServis> CustomerServis { get; set; }
        public virtual DbSet<CustomerServisBulk> CustomerServisBulk { get; set; }
        public virtual DbSet<DealerServis> DealerServis { get; set; }
        public virtual DbSet<DealerServisBulk> DealerServisBulk { get; set; }
        public virtual DbSet<DeliveryType> DeliveryType { get; set; }
        public virtual DbSet<DeliveryTypeWeight> DeliveryTypeWeight { get; set; }
        public virtual DbSet<DeliveryAndPaymentType> DeliveryAndPaymentType { get; set; }
        public virtual DbSet<DocumentTemplate> DocumentTemplate { get; set; }
        public virtual DbSet<Image> Image { get; set; }
        public virtual DbSet<ImageMiniature> ImageMiniature { get; set; }
        public virtual DbSet<Invoice> Invoice { get; set; }
        public virtual DbSet<InvoiceItem> InvoiceItem { get; set; }
        public virtual DbSet<InvoiceItemVat> InvoiceItemVat { get; set; }
        public virtual DbSet<Language> Language { get; set; }
        public virtual DbSet<Mail> Mail { get; set; }
        public virtual DbSet<MailAttachment> MailAttachment { get; set; }
        public virtual DbSet<Parcel> Parcel { get; set; }
        public virtual DbSet<ParcelCarrier> ParcelCarrier { get; set; }
        public virtual DbSet<ParcelType> ParcelType { get; set; }
        public virtual DbSet<ParcelUnit> ParcelUnit { get; set; }
        public virtual DbSet<Payment> Payment { get; set; }
        public virtual DbSet<PaymentType> PaymentType { get; set; }
        public virtual DbSet<Product> Product { get; set; }
        public virtual DbSet<ProductAction> ProductAction { get; set; }
        public virtual DbSet<ProductActionCache> ProductActionCache { get; set; }
        public virtual DbSet<ProductAvailability> ProductAvailability { get; set; }
        public virtual DbSet<ProductCategory> ProductCategory { get; set; }
        public virtual DbSet<ProductDeliveryType> ProductDeliveryType { get; set; }
        public virtual DbSet<ProductDeliveryAndPaymentType> ProductDeliveryAndPaymentType { get; set; }
        public virtual DbSet<ProductImage> ProductImage { get; set; }
        public virtual DbSet<ProductParameter> ProductParameter { get; set; }
        public virtual DbSet<ProductParameterOption> ProductParameterOption { get; set; }
        public virtual DbSet<ProductParameterValue> ProductParameterValue { get; set; }
        public virtual DbSet<ProductPrice> ProductPrice { get; set; }
        public virtual DbSet<ProductTitle> ProductTitle { get; set; }
        public virtual DbSet<ProductUnit> ProductUnit { get; set; }
        public virtual DbSet<ProductUnitUsage> ProductUnitUsage { get; set; }
        public virtual DbSet<Sell> Sell { get; set; }
        public virtual DbSet<SellAction> SellAction { get; set; }
        public virtual DbSet<SellActionCache> SellActionCache { get; set; }
        public virtual DbSet<SellFlag> SellFlag { get; set; }
        public virtual DbSet<SellItem> SellItem { get; set; }
        public virtual DbSet<SellItemFlag> SellItemFlag { get; set; }
        public virtual DbSet<SellItemUnit> SellItemUnit { get; set; }
        public virtual DbSet<SellItemVat> SellItemVat { get; set; }
        public virtual DbSet<SellStatus> SellStatus { get; set; }
        public virtual DbSet<Setting> Setting { get; set; }
        public virtual DbSet<Sms> Sms { get; set; }
        public virtual DbSet<SmsTemplate> SmsTemplate { get; set; }

        public virtual DbSet<IntegrationAukroAccount> IntegrationAukroAccount { get; set; }
        public virtual DbSet<IntegrationAukroCategory> IntegrationAukroCategory { get; set; }
        public virtual DbSet<IntegrationAukroCategoryParameter> IntegrationAukroCategoryParameter { get; set; }
        public virtual DbSet<IntegrationAukroCategorySetting> IntegrationAukroCategorySetting { get; set; }
        public virtual DbSet<IntegrationAukroCountry> IntegrationAukroCountry { get; set; }
        public virtual DbSet<IntegrationAukroCustomer> IntegrationAukroCustomer { get; set; }
        public virtual DbSet<IntegrationAukroDeal> IntegrationAukroDeal { get; set; }
        public virtual DbSet<IntegrationAukroItem> IntegrationAukroItem { get; set; }
        public virtual DbSet<IntegrationAukroItemDescription> IntegrationAukroItemDescription { get; set; }
        public virtual DbSet<IntegrationAukroItemImage> IntegrationAukroItemImage { get; set; }
        public virtual DbSet<IntegrationAukroItemParameter> IntegrationAukroItemParameter { get; set; }
        public virtual DbSet<IntegrationAukroItemParameterOption> IntegrationAukroItemParameterOption { get; set; }
        public virtual DbSet<IntegrationAukroItemShipment> IntegrationAukroItemShipment { get; set; }
        public virtual DbSet<IntegrationAukroOffer> IntegrationAukroOffer { get; set; }
        public virtual DbSet<IntegrationAukroOfferImage> IntegrationAukroOfferImage { get; set; }
        public virtual DbSet<IntegrationAukroOfferParameter> IntegrationAukroOfferParameter { get; set; }
        public virtual DbSet<IntegrationAukroOfferParameterOption> IntegrationAukroOfferParameterOption { get; set; }
        public virtual DbSet<IntegrationAukroOfferShipment> IntegrationAukroOfferShipment { get; set; }
        public virtual DbSet<IntegrationAukroOrder> IntegrationAukroOrder { get; set; }
        public virtual DbSet<IntegrationAukroParameter> IntegrationAukroParameter { get; set; }
        public virtual DbSet<IntegrationAukroParameterOption> IntegrationAukroParameterOption { get; set; }
        public virtual DbSet<IntegrationAukroParameterSetting> IntegrationAukroParameterSetting { get; set; }
        public virtual DbSet<IntegrationAukroSetting> IntegrationAukroSetting { get; set; }
        public virtual DbSet<IntegrationAukroShipment> IntegrationAukroShipment { get; set; }
        public virtual DbSet<IntegrationAukroShipmentDeliveryType> IntegrationAukroShipmentDeliveryType { get; set; }
        public virtual DbSet<IntegrationAukroShipmentSetting> IntegrationAukroShipmentSetting { get; set; }
        public virtual DbSet<IntegrationAukroShipmentTemplate> IntegrationAukroShipmentTemplate { get; set; }
        public virtual DbSet<IntegrationAukroShipmentTemplateShipment> IntegrationAukroShipmentTemplateShipment { get; set; }
        public virtual DbSet<IntegrationAukroTemplate> IntegrationAukroTemplate { get; set; }
        public virtual DbSet<IntegrationAukroOfferCache> IntegrationAukroOfferCache { get; set; }

        public virtual DbSet<IntegrationCzechPostParcel> IntegrationCzechPostParcel { get; set; }
        public virtual DbSet<IntegrationCzechPostTransaction> IntegrationCzechPostTransaction { get; set; }

        public virtual DbSet<IntegrationShop> IntegrationShop { get; set; }
        public virtual DbSet<IntegrationShopCategory> IntegrationShopCategory { get; set; }
        public virtual DbSet<IntegrationShopCustomer> IntegrationShopCustomer { get; set; }
        public virtual DbSet<IntegrationShopOrder> IntegrationShopOrder { get; set; }
        public virtual DbSet<IntegrationShopProduct> IntegrationShopProduct { get; set; }
        public virtual DbSet<IntegrationShopProductConfiguration> IntegrationShopProductConfiguration { get; set; }
        public virtual DbSet<IntegrationShopImage> IntegrationShopImage { get; set; }

        public virtual DbSet<SellActionUserInterfaceView> SellActionUserInterfaceView { get; set; }

        /// <summary>
        /// Maps a view name to the entity set behind it. For example, "order_payment" yields
        /// PaymentType and "template_print" yields DocumentTemplate, so the view name and the set
        /// name need not match. Names not listed here fall through to the base class.
        /// </summary>
        public override DbSet GetDBSet(string ViewName)
        {
            switch (ViewName)
            {
                case "buy_status": return BuyStatus;
                case "category": return Category;
                case "order_payment": return PaymentType;
                case "sell_status": return SellStatus;
                case "template_print": return DocumentTemplate;
                case "buy": return Buy;
                case "buy_item": return BuyItem;
                case "customer": return Customer;
                case "invoice": return Invoice;
                case "payment": return Payment;
                case "parcel": return Parcel;
                case "product": return Product;
                case "product_serial": return ProductUnit;
                case "sell": return Sell;
                case "sell_item": return SellItem;
                // Three view names share one case body, so the plain, the "_in" and the "_out"
                // usage views all work on the same ProductUnitUsage set.
                case "product_serial_usage":
                case "product_serial_usage_in":
                case "product_serial_usage_out": return ProductUnitUsage;
                case "servis_customer": return CustomerServis;
                case "servis_customer_bulk": return CustomerServisBulk;
                case "servis_dealer": return DealerServis;
                case "servis_dealer_bulk": return DealerServisBulk;
                case "shop_aukro_account": return IntegrationAukroAccount;
                case "shop_aukro_deal": return IntegrationAukroDeal;
                case "shop_aukro_item": return IntegrationAukroItem;
                case "shop_aukro_offer": return IntegrationAukroOffer;
                case "shop_aukro_shipment_template": return IntegrationAukroShipmentTemplate;
                case "shop_aukro_shipment_template_shipment": return IntegrationAukroShipmentTemplateShipment;
                case "shop_aukro_template": return IntegrationAukroTemplate;

                // Unknown names are left to the base implementation instead of returning null
                // here, so a name handled there still resolves.
                default: return base.GetDBSet(ViewName);
            }
        }

        /// <summary>
        /// Connector/NET 6.9 knows MariaDB's utf8mb3 (the charset of SHOW WARNINGS, which it runs
        /// after any statement with a warning or note, such as a time cut off a DATE) only as utf8.
        /// </summary>
        static Context()
        {
            // Reads the driver's private static charset table through reflection, using the type
            // name "MySql.Data.MySqlClient.CharSetMap" and the field name "mapping". If either
            // lookup finds nothing, the chain throws a NullReferenceException. Because this runs
            // in a static constructor, the runtime then reports a TypeInitializationException on
            // every later use of Context.
            var mapping = (System.Collections.IDictionary)typeof(MySql.Data.MySqlClient.MySqlConnection).Assembly
                .GetType("MySql.Data.MySqlClient.CharSetMap").GetField("mapping", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Static).GetValue(null);
            // The alias is added only when the key is missing, so an existing "utf8mb3" entry is
            // kept. The new key points to the same entry object that "utf8" uses.
            if (!mapping.Contains("utf8mb3")) mapping["utf8mb3"] = mapping["utf8"];
        }

        /// <summary>
        /// The connection string goes unchanged to the base context. All setup that the rest of the
        /// class depends on, such as the view cache used by GetViewTable, happens here, so any
        /// other constructor has to chain to this one.
        /// </summary>
        public Context(string connectionString) : base(connectionString)
        {
            // A null initializer stops Entity Framework from creating, checking or migrating the
            // schema for Context. This setting is global to the type, so calling it again on each
            // construction only repeats the same choice.
            System.Data.Entity.Database.SetInitializer<Context>(null);
            Database.CommandTimeout = 5 * 60;   // timeout pri zavolani SP (sekund)

            // Each instance starts with an empty cache, so tables cached by one context are never
            // seen by another.
            _cache = new Dictionary<string, ViewCache>();
        }

        /// <summary>
        /// Builds the connection string from the setting, passing 300 as shown, and then chains to
        /// the string constructor. That way the initializer, the command timeout and the cache are
        /// set here too.
        /// </summary>
        public Context(Ralvaro.Database.Setting setting) : this(setting.GetConnectionString(300))
        {
        }

        /// <summary>
        /// A flag stored in the logical call context, not in a static field. A value set on one
        /// logical flow carries into the async continuations and tasks started from it, and other
        /// flows do not see it.
        /// </summary>
        public static bool SuspendExecutionStrategy
        {
            get
            {
                // When nothing was stored, LogicalGetData returns null and the nullable cast turns
                // that into false. A flow that never set the flag therefore reads false.
                return ((bool?)CallContext.LogicalGetData("SuspendExecutionStrategy")) ?? false;
            }
            set
            {
                // The value is boxed and stored under the same key that the getter reads. Setting
                // false stores false rather than removing the entry, and both read as false.
                CallContext.LogicalSetData("SuspendExecutionStrategy", value);
            }
        }

        /// <summary>
        /// Declares the relationships, foreign keys and cascade rules between the entity types. The
        /// base mapping runs first, and these calls add to it.
        /// </summary>
        protected override void OnModelCreating(DbModelBuilder modelBuilder)
        {
            // The base model is configured before any relationship here, so these rules are
            // applied on top of whatever the base defines.
            base.OnModelCreating(modelBuilder);

            // WillCascadeOnDelete() with no argument means true. Deleting an Assembly therefore
            // also deletes its AssemblyProduct rows, while SellItem rows only get their optional
            // IdAssembly link, with no cascade stated.
            modelBuilder.Entity<Assembly>()
                .HasMany(e => e.AssemblyProduct)
                .WithRequired(e => e.Assembly)
                .HasForeignKey(e => e.IdAssembly)
                .WillCascadeOnDelete();

            modelBuilder.Entity<Assembly>()
                .HasMany(e => e.SellItem)
                .WithOptional(e => e.Assembly)
                .HasForeignKey(e => e.IdAssembly);

            // The link is optional, yet cascade is turned on, so deleting a Buy also deletes the
            // BuyItem rows that point to it. BuyItem rows with a null IdBuy are untouched.
            modelBuilder.Entity<Buy>()
                .HasMany(x => x.ItemCollection)
                .WithOptional(x => x.Buy)
                .HasForeignKey(x => x.IdBuy)
                .WillCascadeOnDelete();

            modelBuilder.Entity<BuyItem>()
                .HasMany(e => e.UnitCollection)
                .WithRequired(e => e.BuyItem)
                .HasForeignKey(e => e.BuyItemId)
                .WillCascadeOnDelete();

            modelBuilder.Entity<CashPayment>()
                .HasOptional(x => x.Customer);

            modelBuilder.Entity<Customer>()
                .HasMany(x => x.SellCollection)
                .WithOptional(x => x.Customer)
                .HasForeignKey(x => x.IdCustomer);

            modelBuilder.Entity<Customer>()
                .HasMany(x => x.IntegrationAukroCustomerCollection)
                .WithOptional(x => x.Customer)
                .HasForeignKey(x => x.IdCustomer);

            modelBuilder.Entity<Customer>()
                .HasMany(x => x.IntegrationShopCustomerCollection)
                .WithRequired(x => x.Customer)
                .HasForeignKey(x => x.CustomerId);

            modelBuilder.Entity<CustomerServis>()
                .HasMany(e => e.ParcelCollection)
                .WithOptional(e => e.ServisCustomer)
                .HasForeignKey(e => e.IdServisCustomer);

            modelBuilder.Entity<CustomerServisBulk>()
                .HasMany(x => x.CustomerServisCollection)
                .WithOptional(x => x.CustomerServisBulk)
                .HasForeignKey(x => x.IdBulk)
                .WillCascadeOnDelete();

            modelBuilder.Entity<CustomerServisBulk>()
                .HasMany(e => e.ParcelCollection)
                .WithOptional(e => e.ServisCustomerBulk)
                .HasForeignKey(e => e.IdServisCustomerBulk);

            modelBuilder.Entity<DealerServis>()
                .HasMany(e => e.ParcelCollection)
                .WithOptional(e => e.ServisDealer)
                .HasForeignKey(e => e.IdServisDealer);

            modelBuilder.Entity<DealerServisBulk>()
                .HasMany(x => x.DealerServisCollection)
                .WithOptional(x => x.DealerServisBulk)
                .HasForeignKey(x => x.IdBulk)
                .WillCascadeOnDelete();

            modelBuilder.Entity<DealerServisBulk>()
                .HasMany(e => e.ParcelCollection)
                .WithOptional(e => e.ServisDealerBulk)
                .HasForeignKey(e => e.IdServisDealerBulk);

            // Required on both ends with Image as principal, this is a one-to-one link where
            // ImageMiniature uses Image's key as its own key. Deleting an Image removes its
            // miniature.
            modelBuilder.Entity<Image>()
                .HasRequired(x => x.ImageMiniature)
                .WithRequiredPrincipal(x => x.Image)
                .WillCascadeOnDelete();

            modelBuilder.Entity<Image>()
                .HasMany(x => x.IntegrationShopImageCollection)
                .WithRequired(x => x.Image)
                .HasForeignKey(x => x.ImageId);

            // The composite foreign key lists IdInvoice and then IdInvoicePrefix. Entity Framework
            // pairs these by position with Invoice's key, which GetPrimaryKey gives as Id followed
            // by IdPrefix, so the two orders have to match.
            modelBuilder.Entity<Invoice>()
                .HasMany(x => x.ItemCollection)
                .WithOptional(x => x.Invoice)
                .HasForeignKey(x => new { x.IdInvoice, x.IdInvoicePrefix })
                .WillCascadeOnDelete();

            modelBuilder.Entity<Invoice>()
                .HasMany(x => x.PaymentCollection)
                .WithOptional(x => x.Invoice)
                .HasForeignKey(x => new { x.IdInvoice, x.IdInvoicePrefix });

            modelBuilder.Entity<Invoice>()
                .HasRequired(x => x.Prefix);

            modelBuilder.Entity<Invoice>()
                .HasOptional(x => x.Source);

            // InvoiceItemVat is the dependent in a one-to-zero-or-one link and shares the key of
            // its InvoiceItem. Removing the item removes its VAT row, while SellItemVat below is
            // mapped the same way but with no cascade stated.
            modelBuilder.Entity<InvoiceItemVat>()
                .HasRequired(x => x.InvoiceItem)
                .WithOptional(x => x.InvoiceItemVat)
                .WillCascadeOnDelete();

            // The Czech Post parcel record is the dependent side and uses the Parcel key as its
            // own key. A Parcel can exist without one, but a record cannot exist without its
            // Parcel.
            modelBuilder.Entity<Parcel>()
                .HasOptional(x => x.IntegrationCzechPostParcel)
                .WithRequired(x => x.Parcel);

            modelBuilder.Entity<Parcel>()
                .HasMany(x => x.Units)
                .WithRequired(x => x.Parcel)
                .HasForeignKey(x => x.IdParcel)
                .WillCascadeOnDelete();

            modelBuilder.Entity<ParcelCarrier>()
                .HasMany(e => e.ParcelTypeCollection)
                .WithRequired(e => e.ParcelCarrier)
                .HasForeignKey(e => e.IdCarrier)
                .WillCascadeOnDelete(true);

            // Optional on both ends, with Payment as principal. The entity behind TaxInvoice holds
            // a TaxedPaymentId column that points back at the Payment, and this column has no
            // property on the model.
            modelBuilder.Entity<Payment>()
                .HasOptional(x => x.TaxInvoice)
                .WithOptionalPrincipal(x => x.TaxedPayment)
                .Map(x => x.MapKey("TaxedPaymentId"));

            modelBuilder.Entity<Product>()
                .HasMany(e => e.AssemblyProductCollection)
                .WithRequired(e => e.Product)
                .HasForeignKey(e => e.IdProduct)
                .WillCascadeOnDelete(true);

            modelBuilder.Entity<Product>()
                .HasMany(x => x.BuyItemCollection)
                .WithOptional(e => e.Product)
                .HasForeignKey(e => e.IdProduct);

            modelBuilder.Entity<Product>()
                .HasMany(x => x.ParameterCollection)
                .WithOptional(x => x.Product)
                .HasForeignKey(x => x.ProductId)
                .WillCascadeOnDelete(true);

            modelBuilder.Entity<Product>()
                .HasMany(e => e.ProductPrice)
                .WithRequired(e => e.Product)
                .HasForeignKey(e => e.IdProduct)
                .WillCascadeOnDelete();

            modelBuilder.Entity<Product>()
                .HasMany(e => e.ProductTitleCollection)
                .WithRequired(e => e.Product)
                .HasForeignKey(e => e.IdProduct)
                .WillCascadeOnDelete();

            modelBuilder.Entity<Product>()
                .HasMany(x => x.ProductUnitCollection)
                .WithRequired(x => x.Product)
                .HasForeignKey(x => x.ProductId);

            modelBuilder.Entity<Product>()
                .HasMany(x => x.SellItemCollection)
                .WithOptional(x => x.Product)
                .HasForeignKey(x => x.IdProduct);

            modelBuilder.Entity<Product>()
                .HasMany(e => e.IntegrationAukroItemCollection)
                .WithOptional(e => e.Product)
                .HasForeignKey(e => e.ProductId);

            modelBuilder.Entity<Product>()
                .HasMany(e => e.IntegrationAukroOfferCollection)
                .WithRequired(e => e.Product)
                .HasForeignKey(e => e.IdProduct);

            modelBuilder.Entity<Product>()
                .HasMany(x => x.IntegrationShopProductCollection)
                .WithRequired(x => x.Product)
                .HasForeignKey(x => x.ProductId);

            // No inverse navigation or key is given for OptionCollection, so Entity Framework's
            // conventions decide its foreign key.
            modelBuilder.Entity<ProductParameter>()
                .HasMany(x => x.OptionCollection);

            modelBuilder.Entity<ProductParameter>()
                .HasMany(x => x.ValueCollection)
                .WithRequired(x => x.ProductParameter)
                .HasForeignKey(x => x.ParameterId);

            // This relationship is required, but cascade is explicitly turned off, so the database
            // will not delete BuyItemUnit rows together with their ProductUnit. The same explicit
            // false is used for SellItemUnit below.
            modelBuilder.Entity<ProductUnit>()
                .HasMany(x => x.BuyItemUnitCollection)
                .WithRequired(x => x.ProductUnit)
                .HasForeignKey(x => x.ProductUnitId)
                .WillCascadeOnDelete(false);

            modelBuilder.Entity<ProductUnit>()
                .HasMany(x => x.SellItemUnitCollection)
                .WithRequired(x => x.ProductUnit)
                .HasForeignKey(x => x.ProductUnitId)
                .WillCascadeOnDelete(false);

            modelBuilder.Entity<ProductUnit>()
                .HasMany(x => x.ProductUnitUsageCollection)
                .WithRequired(x => x.ProductUnit)
                .HasForeignKey(x => x.IdProductSerial);

            modelBuilder.Entity<Sell>()
                .HasMany(x => x.InvoiceCollection)
                .WithOptional(x => x.Sell)
                .HasForeignKey(x => x.IdOrder);

            modelBuilder.Entity<Sell>()
                .HasMany(x => x.ItemCollection)
                .WithOptional(x => x.Sell)
                .HasForeignKey(x => x.IdSell)
                .WillCascadeOnDelete();

            modelBuilder.Entity<Sell>()
                .HasMany(e => e.ParcelCollection)
                .WithOptional(e => e.Sell)
                .HasForeignKey(e => e.IdOrder);

            modelBuilder.Entity<Sell>()
                .HasMany(x => x.PaymentCollection)
                .WithOptional(x => x.Sell)
                .HasForeignKey(x => x.IdOrder);

            modelBuilder.Entity<Sell>()
                .HasMany(x => x.IntegrationShopOrderCollection)
                .WithOptional(x => x.Sell)
                .HasForeignKey(x => x.SellId);

            modelBuilder.Entity<SellItem>()
                .HasMany(x => x.IntegrationAukroDealCollection)
                .WithOptional(x => x.SellItem)
                .HasForeignKey(x => x.SellItemId);

            modelBuilder.Entity<SellItem>()
                .HasMany(x => x.UnitCollection)
                .WithRequired(x => x.SellItem)
                .HasForeignKey(x => x.SellItemId)
                .WillCascadeOnDelete();

            modelBuilder.Entity<SellItemVat>()
                .HasRequired(x => x.SellItem)
                .WithOptional(x => x.SellItemVat);

            // SellStatus is linked twice to the same dependent type, once as destination and once
            // as source. Each role has its own navigation pair and foreign key, so Entity
            // Framework keeps two separate relationships instead of merging them.
            modelBuilder.Entity<SellStatus>()
                .HasMany(e => e.WorkflowDestinationCollection)
                .WithRequired(e => e.DestinationStatus)
                .HasForeignKey(e => e.IdDestinationStatus);

            modelBuilder.Entity<SellStatus>()
                .HasMany(e => e.WorkflowSourceCollection)
                .WithRequired(e => e.SourceStatus)
                .HasForeignKey(e => e.IdSourceStatus);

            // Self-referencing tree: a null ParentId marks a root. Cascade is on, so deleting a
            // category also deletes its children, and through them every deeper level.
            modelBuilder.Entity<IntegrationAukroCategory>()
                .HasMany(e => e.ChildCollection)
                .WithOptional(e => e.Parent)
                .HasForeignKey(e => e.ParentId)
                .WillCascadeOnDelete();

            // No navigation back to the category is given, so the Setting's table gets a foreign
            // key column named by convention, with IntegrationAukroCategory as principal.
            modelBuilder.Entity<IntegrationAukroCategory>()
                .HasOptional(e => e.Setting)
                .WithOptionalPrincipal();

            modelBuilder.Entity<IntegrationAukroItem>()
                .HasOptional(e => e.IntegrationAukroItemDescription)
                .WithOptionalPrincipal();

            modelBuilder.Entity<IntegrationAukroItem>()
                .HasMany(e => e.DealCollection)
                .WithRequired(e => e.IntegrationAukroItem)
                .HasForeignKey(e => e.IntegrationAukroItemId);

            // Options point to their item parameter through the pair (ItemId,
            // CategoryParameterId). That pair must follow the order of
            // IntegrationAukroItemParameter's composite key.
            modelBuilder.Entity<IntegrationAukroItemParameter>()
                .HasMany(x => x.OptionCollection)
                .WithRequired(x => x.ItemParameter)
                .HasForeignKey(x => new { x.ItemId, x.CategoryParameterId });

            modelBuilder.Entity<IntegrationAukroOffer>()
                .HasMany(e => e.Items)
                .WithOptional(e => e.Offer)
                .HasForeignKey(e => e.OfferId);

            modelBuilder.Entity<IntegrationAukroOffer>()
                .HasMany(e => e.ShipmentCollection)
                .WithRequired(e => e.Offer)
                .HasForeignKey(e => e.IdOffer);

            modelBuilder.Entity<IntegrationAukroOrder>()
                .HasMany(e => e.DealCollection)
                .WithOptional(e => e.IntegrationAukroOrder)
                .HasForeignKey(e => e.IntegrationAukroOrderId);

            modelBuilder.Entity<IntegrationAukroShipment>()
                .HasOptional(x => x.Setting)
                .WithRequired(x => x.IntegrationAukroShipment);

            modelBuilder.Entity<IntegrationAukroShipmentTemplate>()
                .HasMany(x => x.ShipmentCollection)
                .WithRequired(x => x.Template)
                .HasForeignKey(x => x.IdTemplate);

            // No foreign key property is named, so conventions pick the column that links each
            // image to its IntegrationShopProduct.
            modelBuilder.Entity<IntegrationShopProduct>()
                .HasMany(x => x.ImageCollection)
                .WithRequired(x => x.IntegrationShopProduct);

            // Configurations are keyed to their product by (ShopId, IntegrationShopProductId) in
            // that order, and deleting the product deletes them.
            modelBuilder.Entity<IntegrationShopProduct>()
                .HasMany(x => x.ConfigurationCollection)
                .WithRequired(x => x.IntegrationShopProduct)
                .HasForeignKey(x => new { x.ShopId, x.IntegrationShopProductId })
                .WillCascadeOnDelete();
        }

        /// <summary>
        /// Returns an entity's key values as an array in key order, the form that DbSet.Find takes.
        /// Invoice is the only type handled with a composite key here; every other entity is
        /// assumed to have a single key.
        /// </summary>
        public object[] GetPrimaryKey(object entity)
        {
            // Invoice is tested first because its key has two parts; a single "Id" lookup would
            // drop IdPrefix.
            if (entity is Invoice)
            {
                return new object[] { ((Invoice)entity).Id, ((Invoice)entity).IdPrefix };
            }
            else
            {
                // Reads a public property named exactly "Id" through reflection. If the type has
                // no such property, GetProperty returns null and the GetValue call throws. A null
                // entity fails the type test above and then throws here on GetType.
                return new object[] { entity.GetType().GetProperty("Id").GetValue(entity) };
            }
        }

        /// <summary>
        /// Returns a page of a view as a DataTable. Views listed in _cacheView are stored per
        /// distinct set of paging, sort and filter arguments until GetCacheGuidAsync reports a
        /// different value for that view.
        /// </summary>
        public override DataTable GetViewTable(string viewName, int Limit, int Offset, string Sort, bool Ascending, string Filter)
        {
            // Views not on the list are queried fresh on every call and never touch _cache.
            if (!_cacheView.Contains(viewName))
            {
                return base.GetViewTable(viewName, Limit, Offset, Sort, Ascending, Filter);
            }
            else
            {
                // Every argument that shapes the result goes into the key, so two calls that
                // differ only in Offset, for example 0 and 50, are stored as separate tables.
                var key = new ViewCacheKey()
                {
                    Limit = Limit,
                    Offset = Offset,
                    Sort = Sort,
                    SortOrder = Ascending,
                    Filter = Filter,
                };

                // Blocks the calling thread on the async lookup, and this lookup runs on every
                // call, even when the table is already cached.
                var guid = GetCacheGuidAsync(viewName).Result;

                // The first request for a view creates its entry with the current value. In that
                // case the comparison below matches, and nothing is cleared.
                if (!_cache.ContainsKey(viewName))
                {
                    _cache[viewName] = new ViewCache() { Guid = guid };
                }

                // Any change in the value drops every stored page of this view, not just the
                // requested one. For example, with "invoice" stored under value A, a call that
                // gets value B clears it and refetches.
                if (guid != (_cache[viewName].Guid))
                {
                    _cache[viewName].Guid = guid;
                    _cache[viewName].ValueCollection.Clear();
                }

                // Whether a request counts as already stored depends on how the dictionary
                // compares ViewCacheKey instances. A miss calls the base query once and stores its
                // result.
                if (!_cache[viewName].ValueCollection.ContainsKey(key))
                {
                    var value = base.GetViewTable(viewName, Limit, Offset, Sort, Ascending, Filter);
                    _cache[viewName].ValueCollection[key] = value;
                }

                // A hit returns the same stored DataTable instance, so a change a caller makes to
                // it shows up for later callers with the same key.
                return _cache[viewName].ValueCollection[key];
            }
        }

        /// <summary>
        /// Runs a stored procedure that lists item ids for one account. The lookup on
        /// "product_quantity" is awaited first, so it completes before the procedure runs; its
        /// value is not read here.
        /// </summary>
        public async Task<IEnumerable<long>> GetIntegrationAukroItemIdToCancelCollection(int accountId)
        {
            // Only the completion of this call is used; its result is discarded.
            await GetCacheGuidAsync("product_quantity");

            // @p0 is filled positionally from accountId. ToListAsync reads the whole result before
            // returning, so the caller gets a complete list, not a pending query.
            return (await Database.SqlQuery<long>("CALL p_ui_get_integration_aukro_item_to_cancel(@p0)", accountId).ToListAsync());
        }

        /// <summary>
        /// Awaits lookups for "product_quantity" and then "integration_aukro_offer" before the
        /// procedure runs. Each procedure row is mapped by column name onto
        /// IntegrationAukroItemEntity.
        /// </summary>
        public async Task<IEnumerable<IntegrationAukroItemEntity>> GetIntegrationAukroItemIdToModifyCollection(int accountId)
        {
            await GetCacheGuidAsync("product_quantity");
            await GetCacheGuidAsync("integration_aukro_offer");

            return (await Database.SqlQuery<IntegrationAukroItemEntity>("CALL p_ui_get_integration_aukro_item_to_modify(@p0)", accountId).ToListAsync());
        }

        public async Task<IEnumerable<int>> GetIntegrationAukroOfferIdToListCollection(int accountId)
        {
            await GetCacheGuidAsync("product_quantity");
            await GetCacheGuidAsync("integration_aukro_offer");

            return (await Database.SqlQuery<int>("CALL p_ui_get_integration_aukro_offer_to_list(@p0)", accountId).ToListAsync());
        }

        public async Task SetEntityGuid(string entityName, string key, long uuid)
        {
            await Database.ExecuteSqlCommandAsync("CALL p_lazy_set_entity_uuid(@p0, @p1, @p2)",
                                                  entityName, key, uuid);
        }

        /// <summary>
        /// The same pattern as the item queries: awaits "product_quantity" first, then maps the
        /// procedure's rows onto IntegrationShopProductToModify for the given account.
        /// </summary>
        public async Task<IEnumerable<IntegrationShopProductToModify>> GetIntegrationShopProductToModifyCollection(int accountId)
        {
            await GetCacheGuidAsync("product_quantity");

            return (await Database.SqlQuery<IntegrationShopProductToModify>("CALL p_ui_get_integration_shop_product_to_modify(@p0)", accountId).ToListAsync());
        }

        public void SetSellFlag(int sellId, string value)
        {
            const string sql = "CALL p_entity_set_sell_flag(@p0, @p1)";

            Database.ExecuteSqlCommand(sql, sellId, value);
        }
    }
}
