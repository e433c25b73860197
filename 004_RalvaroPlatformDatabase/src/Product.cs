/*
 * Maps the product table and computes stock figures from the product's loaded buy, sell, assembly
 * and auction rows. Each figure ending in WithoutConfiguration covers only this product's own
 * rows. The matching figure without that suffix adds the same figure summed over
 * ChildProductCollection, and each child adds its own children in turn. Prices and titles are kept
 * as child rows per currency or language; the Set methods create a missing row through the passed
 * context and change values only in memory. The auction configuration is stored as JSON text in a
 * single column and converted on every read and write.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Linq;
using Ralvaro.Model;
using Newtonsoft.Json;

namespace Ralvaro.Platform.Database
{
    /// <summary>
    /// Inherits from ProductBase; the GetAttribute override falls back to the base version for
    /// names it does not handle.
    /// </summary>
    [global::System.ComponentModel.DataAnnotations.Schema.Table("product")]
    public class Product : ProductBase
    {
        #region Database columns
        /// <summary>
        /// 255 length
        /// </summary>
        [StringLength(255)]
        public string Code { get; set; } = string.Empty;

        /// <summary>
        /// 50 length
        /// </summary>
        [StringLength(50)]
        public string EAN { get; set; } = string.Empty;
        public bool AllowCompose { get; set; }
        public bool AllowUnit { get; set; }
        /// <summary>
        /// Target stock level. QuantityToOrder adds it, so a product with no sells, buys or stock
        /// still asks for this many units.
        /// </summary>
        public int QuantityOptimal { get; set; }

        /// <summary>
        /// 50 length
        /// </summary>
        [StringLength(50)]
        public string SKU { get; set; } = string.Empty;
        /// <summary>
        /// Null means no deposit amount is set; DepositRequired is stored separately.
        /// </summary>
        public Nullable<decimal> Deposit { get; set; }
        public bool DepositRequired { get; set; }
        /// <summary>
        /// Stored as a byte, so it only holds whole values from 0 to 255.
        /// </summary>
        public Byte Vat { get; set; }

        /// <summary>
        /// 50 length
        /// </summary>
        [StringLength(50)]
        public string Place { get; set; } = string.Empty;

        /// <summary>
        /// 65535 length
        /// </summary>
        [Column(TypeName = "text")]
        [StringLength(65535)]
        public string Note { get; set; } = string.Empty;

        [Column(TypeName = "text")]
        public string Description { get; set; } = string.Empty;

        [Column(TypeName = "text")]
        public string ShortDescription { get; set; } = string.Empty;

        /// <summary>
        /// The column type is date, so only the date part of the value is stored. A new product
        /// defaults to the local time at construction.
        /// </summary>
        [Column("Date", TypeName = "date")]
        public DateTime Date { get; set; } = DateTime.Now;
        /// <summary>
        /// Optional foreign key for the ProductAvailability navigation; its byte type matches
        /// ProductAvailability.Id.
        /// </summary>
        public Nullable<Byte> ProductAvailabilityId { get; set; }
        /// <summary>
        /// Optional self-reference used by the ParentProduct navigation; null for a product with no
        /// parent.
        /// </summary>
        public Nullable<int> ParentProductId { get; set; }
        public bool Enabled { get; set; } = true;
        public bool ExportEnabled { get; set; } = true;
        public bool IntegrationAukroOfferPropagationBold { get; set; }
        public bool IntegrationAukroOfferPropagationHighlight { get; set; }
        public bool IntegrationAukroOfferPropagationPrior { get; set; }
        public Nullable<int> IntegrationAukroOfferShipmentTemplateId { get; set; }
        public decimal Weight { get; set; }
        public WeightUnitType WeightUnit { get; set; }
        /// <summary>
        /// Every construction assigns a fresh Guid; when a row is loaded, the stored column value
        /// replaces it.
        /// </summary>
        public Nullable<Guid> UUID { get; set; } = Guid.NewGuid();
        #endregion
        #region Database column of JSON type
        /// <summary>
        /// Raw JSON text for the IntegrationAukroConfiguration column; only the NotMapped property
        /// below turns it into an object.
        /// </summary>
        [Column("IntegrationAukroConfiguration")]
        public string IntegrationAukroConfigurationString { get; set; }
        /// <summary>
        /// Each get deserializes a new object, so changing a returned object has no effect until it
        /// is assigned back through the setter, which reserializes it. A null string gives a null
        /// configuration.
        /// </summary>
        [NotMapped]
        public ProductIntegrationAukroConfiguration IntegrationAukroConfiguration
        {
            get
            {
                if (this.IntegrationAukroConfigurationString == null) { return (null); }
                return (JsonConvert.DeserializeObject<ProductIntegrationAukroConfiguration>(this.IntegrationAukroConfigurationString));
            }
            set
            {
                this.IntegrationAukroConfigurationString = JsonConvert.SerializeObject(value);
            }
        }
        #endregion
        #region Database relations
        [ForeignKey("ProductAvailabilityId")]
        public virtual ProductAvailability ProductAvailability { get; set; }
        [ForeignKey("ParentProductId")]
        public virtual Product ParentProduct { get; set; }
        public virtual HashSet<AssemblyProduct> AssemblyProductCollection { get; set; }
        public virtual BindingList<BuyItem> BuyItemCollection { get; set; }
        public virtual HashSet<ProductCategory> CategoryCollection { get; set; }
        public virtual HashSet<ProductImage> ImageCollection { get; set; }
        public virtual HashSet<ProductParameter> ParameterCollection { get; set; }
        public virtual HashSet<ProductParameterValue> ParameterValueCollection { get; set; }
        public virtual HashSet<ProductDeliveryType> DeliveryTypeCollection { get; set; }
        public virtual HashSet<ProductDeliveryAndPaymentType> DeliveryAndPaymentTypeCollection { get; set; }
        public virtual HashSet<ProductPrice> ProductPrice { get; set; }
        public virtual HashSet<ProductTitle> ProductTitleCollection { get; set; }
        public virtual BindingList<ProductUnit> ProductUnitCollection { get; set; }
        public virtual BindingList<SellItem> SellItemCollection { get; set; }
        public virtual BindingList<Product> ChildProductCollection { get; set; }
        [ForeignKey("IntegrationAukroOfferShipmentTemplateId")]
        public virtual IntegrationAukroShipmentTemplate IntegrationAukroOfferShipmentTemplate { get; set; }
        public virtual BindingList<IntegrationAukroItem> IntegrationAukroItemCollection { get; set; }
        public virtual BindingList<IntegrationAukroOffer> IntegrationAukroOfferCollection { get; set; }
        public virtual BindingList<IntegrationShopProduct> IntegrationShopProductCollection { get; set; }
        public virtual BindingList<IntegrationShopProductConfiguration> IntegrationShopProductConfigurationCollection { get; set; }
        #endregion
        #region Constructors
        /// <summary>
        /// Assigning an empty configuration writes its JSON into the string column right away.
        /// Starting every collection empty lets the computed sums return 0 on a new product instead
        /// of failing on a null collection.
        /// </summary>
        public Product()
        {
            this.IntegrationAukroConfiguration = new ProductIntegrationAukroConfiguration();
            this.AssemblyProductCollection = new HashSet<AssemblyProduct>();
            this.BuyItemCollection = new BindingList<BuyItem>();
            this.CategoryCollection = new HashSet<ProductCategory>();
            this.DeliveryTypeCollection = new HashSet<ProductDeliveryType>();
            this.DeliveryAndPaymentTypeCollection = new HashSet<ProductDeliveryAndPaymentType>();
            this.ImageCollection = new HashSet<ProductImage>();
            this.ParameterCollection = new HashSet<ProductParameter>();
            this.ParameterValueCollection = new HashSet<ProductParameterValue>();
            this.ProductPrice = new HashSet<ProductPrice>();
            this.ProductTitleCollection = new HashSet<ProductTitle>();
            this.ProductUnitCollection = new BindingList<ProductUnit>();
            this.SellItemCollection = new BindingList<SellItem>();
            this.ChildProductCollection = new BindingList<Product>();
            this.IntegrationAukroItemCollection = new BindingList<IntegrationAukroItem>();
            this.IntegrationAukroOfferCollection = new BindingList<IntegrationAukroOffer>();
            this.IntegrationShopProductCollection = new BindingList<IntegrationShopProduct>();
            this.IntegrationShopProductConfigurationCollection = new BindingList<IntegrationShopProductConfiguration>();
        }
        #endregion
        #region Integrations
        /// <summary>
        /// Counts auction items, not their quantities: an item is counted when it has no end date
        /// or ends after the current UTC time, and has at least one bid. Each such item removes one
        /// unit from QuantityAvailableWithoutConfiguration.
        /// </summary>
        private decimal QuantityIntegrationAukroItem
        {
            get
            {
                return (this.IntegrationAukroItemCollection.Where(x => (!x.DateEnd.HasValue || x.DateEnd > DateTime.UtcNow) && x.BidCount > 0).Count());
            }
        }
        #endregion
        #region Comutable from database
        /// <summary>
        /// Recursive: each child's BuyQuantity already includes that child's own children.
        /// </summary>
        public int BuyQuantity
        {
            get
            {
                return (this.BuyQuantityWithoutConfiguration + this.ChildProductCollection.Sum(x => x.BuyQuantity));
            }
        }
        /// <summary>
        /// Used by QuantityStockWithoutConfiguration and ServisPercentage; it sums the
        /// QuantityWithoutConfiguration of the matching buy items.
        /// </summary>
        protected int BuyQuantityWithoutConfiguration
        {
            get
            {
                // A buy item with no Buy, or whose buy status is Stock, counts as received stock.
                // Ongoing buys are left out here and counted as ongoing instead.
                return (this.BuyItemCollection.Where(x => x.Buy == null || x.Buy.Status.Stock == BuyStatusStockType.Stock).Sum(x => x.QuantityWithoutConfiguration));
            }
        }
        public int QuantityBuyOngoing
        {
            get
            {
                return (this.QuantityBuyOngoingWithoutConfiguration + this.ChildProductCollection.Sum(x => x.QuantityBuyOngoing));
            }
        }
        /// <summary>
        /// Only items attached to a Buy whose stock status is Ongoing are counted. Items with no
        /// Buy are counted as received stock instead, and items with any other status are counted
        /// in neither figure.
        /// </summary>
        public int QuantityBuyOngoingWithoutConfiguration
        {
            get
            {
                return (this.BuyItemCollection.Where(x => x.Buy != null && x.Buy.Status.Stock == BuyStatusStockType.Ongoing).Sum(x => x.QuantityWithoutConfiguration));
            }
        }
        /// <summary>
        /// Each product's figure is clamped at zero before the sum, so a shortage on the parent
        /// never lowers the amount its children add.
        /// </summary>
        public decimal QuantityAvailable
        {
            get
            {
                return (this.QuantityAvailableWithoutConfiguration + this.ChildProductCollection.Sum(x => x.QuantityAvailable));
            }
        }
        /// <summary>
        /// Example: stock 10, ongoing sells 7 and 4 running auctions with bids gives 10 − 7 − 4 =
        /// −1, which is returned as 0.
        /// </summary>
        public decimal QuantityAvailableWithoutConfiguration
        {
            get
            {
                decimal result = this.QuantityStockWithoutConfiguration - this.QuantitySellOngoingWithoutConfiguration - this.QuantityIntegrationAukroItem;
                if (result > 0) return (result);
                else return (0);
            }
        }
        public decimal QuantityToOrder
        {
            get
            {
                // Example: ongoing sells 5, ongoing buys 2, stock 1 and optimal 3 gives 5 − 2 − 1
                // + 3 = 5 to order.
                decimal quantityToOrder = this.QuantitySellOngoingWithoutConfiguration - this.QuantityBuyOngoingWithoutConfiguration - this.QuantityStockWithoutConfiguration + this.QuantityOptimal;
                if (quantityToOrder > 0)
                {
                    return (quantityToOrder + this.ChildProductCollection.Sum(x => x.QuantityToOrder));
                }
                else
                {
                    // When the product's own amount is zero or below, only the child amounts
                    // are counted.
                    return (0 + this.ChildProductCollection.Sum(x => x.QuantityToOrder));
                }
            }
        }
        public int QuantitySellOngoing
        {
            get
            {
                return (this.QuantitySellOngoingWithoutConfiguration + this.ChildProductCollection.Sum(x => x.QuantitySellOngoing));
            }
        }
        /// <summary>
        /// Only items whose Sell is confirmed and is neither out of stock nor final are counted.
        /// Items with no Sell are not ongoing; they count as sold in
        /// SellQuantityWithoutConfiguration.
        /// </summary>
        public int QuantitySellOngoingWithoutConfiguration
        {
            get
            {
                return (this.SellItemCollection.Where(x => x.Sell != null && x.Sell.Status.Confirmed && !x.Sell.Status.OutOfStock && !x.Sell.Status.Final).Sum(x => x.QuantityWithoutConfiguration));
            }
        }
        public decimal QuantityStock
        {
            get
            {
                return (this.QuantityStockWithoutConfiguration + this.ChildProductCollection.Sum(x => x.QuantityStock));
            }
        }
        /// <summary>
        /// Stock equals received buys minus sold, plus customer and dealer service in, minus
        /// service out, plus composed serial quantities. Example: buys 20, sold 8, customer in 1,
        /// dealer out 2 gives 11. Unlike the available quantity, this figure is not clamped and can
        /// go below zero.
        /// </summary>
        public decimal QuantityStockWithoutConfiguration
        {
            get
            {
                return (
                    this.BuyQuantityWithoutConfiguration - this.SellQuantityWithoutConfiguration + this.ServisCustomerInQuantity - this.ServisCustomerOutQuantity
                    + this.ServisDealerInQuantity - this.ServisDealerOutQuantity
                    + this.ProductSerialCompose.Sum(x => x.Quantity)
                );
            }
        }
        public decimal SellQuantity
        {
            get
            {
                return (this.SellQuantityWithoutConfiguration + this.ChildProductCollection.Sum(x => x.SellQuantity));
            }
        }
        /// <summary>
        /// Sell items with no Sell, or whose Sell is marked OutOfStock, count as gone. Each
        /// assembly row also consumes its Quantity times the total QuantityWithoutUnit of that
        /// assembly's sell items; for example, 2 per assembly × 3 sold assemblies gives 6.
        /// </summary>
        private decimal SellQuantityWithoutConfiguration
        {
            get
            {
                return (this.SellItemCollection.Where(x => x.Sell == null || x.Sell.Status.OutOfStock).Sum(x => x.QuantityWithoutConfiguration) + this.AssemblyProductCollection.Sum(x => x.Quantity * x.Assembly.SellItem.Sum(y => y.QuantityWithoutUnit)));
            }
        }
        public DateTime LastOrderDate
        {
            get
            {
                // Last() takes the final item in collection order, not the item with the latest
                // Date. An empty collection gives DateTime.MinValue.
                if (this.SellItemCollection.Any()) return (this.SellItemCollection.Last().Date);
                else return (new DateTime());
            }
        }
        public decimal LastOrderPrice
        {
            get
            {
                // Same collection order as LastOrderDate; returns 0 when there are no sell items.
                if (SellItemCollection.Any()) return (this.SellItemCollection.Last().Price);
                else return (0);
            }
        }
        public DateTime LastBuyDate
        {
            get
            {
                // Final buy item in collection order; returns DateTime.MinValue when there are
                // none.
                if (this.BuyItemCollection.Any()) return (this.BuyItemCollection.Last().Date);
                else return (new DateTime());
            }
        }
        public decimal LastBuyPrice
        {
            get
            {
                if (this.BuyItemCollection.Any()) return (this.BuyItemCollection.Last().Price);
                else return (0);
            }
        }
        public string LastBuyCode
        {
            get
            {
                // Returns an empty string when there are no buy items.
                if (this.BuyItemCollection.Any()) return (this.BuyItemCollection.Last().Code);
                else return ("");
            }
        }
        /// <summary>
        /// A ratio, not multiplied by 100: (customer in + dealer out) / (buy + sell). Example: 1 +
        /// 1 over 15 + 5 gives 0.1. A zero denominator returns 0 instead of dividing.
        /// </summary>
        public double ServisPercentage
        {
            get
            {
                if (this.BuyQuantityWithoutConfiguration + this.SellQuantityWithoutConfiguration != 0) return ((this.ServisCustomerInQuantity + this.ServisDealerOutQuantity) / (double)(this.BuyQuantityWithoutConfiguration + this.SellQuantityWithoutConfiguration));
                else return (0);
            }
        }
        /// <summary>
        /// The name is lower-cased, so matching ignores case. Dates use the short "d" format and
        /// prices use two decimals "f2", both in the current culture.
        /// </summary>
        public override string GetAttribute(string name)
        {
            switch (name.ToLower())
            {
                case ("quantity_to_order"): return (this.QuantityToOrder.ToString());
                case ("quantity_on_stock"): return (this.QuantityStock.ToString());
                case ("last_buy_date"): return (this.LastBuyDate.ToString("d"));
                case ("last_buy_price"): return (this.LastBuyPrice.ToString("f2"));
                case ("last_order_date"): return (this.LastOrderDate.ToString("d"));
                case ("last_order_price"): return (this.LastOrderPrice.ToString("f2"));
                default: return (base.GetAttribute(name));
            }
        }
        /// <summary>
        /// Defaults to CZK.
        /// </summary>
        public decimal GetPrice() { return (this.GetPrice("CZK")); }
        public decimal GetPrice(string currency)
        {
            // Uses the first price row for the currency. A missing price and a stored zero both
            // return 0.
            if (this.ProductPrice.Any(x => x.IdCurrency == currency)) return (this.ProductPrice.FirstOrDefault(x => x.IdCurrency == currency).Value);
            else return (0);
        }
        public void SetPrice(decimal value, Context context) { this.SetPrice(value, "CZK", context); }
        /// <summary>
        /// SingleOrDefault throws if two rows share the currency, whereas GetPrice takes the first.
        /// A missing row is created from the context, linked both ways and then given the value.
        /// Nothing is saved here.
        /// </summary>
        public void SetPrice(decimal value, string currency, Context context)
        {
            ProductPrice price = this.ProductPrice.SingleOrDefault(x => x.IdCurrency == currency);
            if (price == null)
            {
                price = context.ProductPrice.Create();
                price.IdCurrency = currency;
                price.Product = this;
                this.ProductPrice.Add(price);
            }
            price.Value = value;
        }
        /// <summary>
        /// Defaults to Czech.
        /// </summary>
        public string GetTitle() { return (this.GetTitle(LanguageType.Czech)); }
        public string GetTitle(LanguageType Language)
        {
            // Returns an empty string when no title exists for the language.
            if (this.ProductTitleCollection.Any(x => x.IdLanguage == Language)) return (this.ProductTitleCollection.FirstOrDefault(x => x.IdLanguage == Language).Title);
            else return (string.Empty);
        }
        public void SetTitle(string title, Context context) { this.SetTitle(title, LanguageType.Czech, context); }
        public void SetTitle(string title, LanguageType language, Context context)
        {
            // Same pattern as SetPrice: it throws on duplicate language rows and creates and links
            // a new row when none exists, without saving.
            ProductTitle productTitle = this.ProductTitleCollection.SingleOrDefault(x => x.IdLanguage == language);
            if (productTitle == null)
            {
                productTitle = context.ProductTitle.Create();
                productTitle.IdLanguage = language;
                productTitle.Product = this;
                this.ProductTitleCollection.Add(productTitle);
            }
            productTitle.Title = title;
        }
        public decimal ParcelWeight
        {
            get
            {
                // Sums Weight over ParcelCollection; this is separate from the product's own
                // Weight column.
                return (this.ParcelCollection.Sum(x => x.Weight));
            }
        }
        #endregion
    }
    /// <summary>
    /// The object form of the JSON stored in IntegrationAukroConfigurationString; a null Location
    /// serializes as null.
    /// </summary>
    public class ProductIntegrationAukroConfiguration
    {
        public IntegrationAukroLocation? Location { get; set; }
    }
    /// <summary>
    /// A struct, so a Location read from the configuration is a copy, and changing its City or
    /// ZipCode does not change the configuration it came from.
    /// </summary>
    public struct IntegrationAukroLocation
    {
        public string City { get; set; }
        public string ZipCode { get; set; }
    }
}
