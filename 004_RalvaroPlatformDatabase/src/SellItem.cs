/*
 * Maps a sale item read from v_entity_sell_item by extending the shared SellItemBase with optional
 * links to a product, an assembly and the parent sale, plus VAT, flag, unit and deal data.
 * Unmapped properties derive display values from the loaded Sell and count quantities from the
 * unit rows. Load fills a new item from an assembly, a product or a buy item, setting its type,
 * title and price. GetRelatedObject lets generic code reach the parent sale by name.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Data.Entity;
using System.Linq;

namespace Ralvaro.Platform.Database
{
    [Table("v_entity_sell_item")]
    public class SellItem : Ralvaro.Model.SellItemBase
    {
        public int? IdProduct { get; set; }
        public int? IdAssembly { get; set; }
        public int? IdSell { get; set; }

        public Ralvaro.Model.SellItemType Type { get; set; }

        public virtual Assembly Assembly { get; set; }
        public virtual Product Product { get; set; }
        public virtual Sell Sell { get; set; }
        public virtual SellItemVat SellItemVat { get; set; }

        public virtual HashSet<SellItemFlag> FlagCollection { get; set; }
        public virtual HashSet<SellItemUnit> UnitCollection { get; set; }
        public virtual HashSet<IntegrationAukroDeal> IntegrationAukroDealCollection { get; set; }

        /// <summary>
        /// Only the unit and deal sets are created here, so counting units works on an item that
        /// was never loaded.
        /// </summary>
        public SellItem()
        {
            UnitCollection = new HashSet<SellItemUnit>();
            IntegrationAukroDealCollection = new HashSet<IntegrationAukroDeal>();
        }

        /// <summary>
        /// Prefers the billing company; otherwise joins name and surname and trims, so a missing
        /// part leaves no stray space (name "Ann" with an empty surname gives "Ann"). It is empty
        /// when Sell is null or all three fields are empty.
        /// </summary>
        [NotMapped]
        public string Customer
        {
            get
            {
                if (Sell != null)
                {
                    if (!String.IsNullOrEmpty(Sell.InvCompany))
                    {
                        return Sell.InvCompany;
                    }
                    else if (!String.IsNullOrEmpty(Sell.InvName) || !String.IsNullOrEmpty(Sell.InvSurname))
                    {
                        return (Sell.InvName + " " + Sell.InvSurname).Trim();
                    }
                }

                return String.Empty;
            }
        }

        /// <summary>
        /// Sell.Status is dereferenced, so it must be loaded whenever Sell is.
        /// </summary>
        [NotMapped]
        public string SellStatus
        {
            get
            {
                if (Sell != null)
                {
                    return Sell.Status.Value;
                }
                return String.Empty; ;
            }
        }

        /// <summary>
        /// Each unit row counts as one piece.
        /// </summary>
        [NotMapped]
        public int QuantityWithUnit
        {
            get 
            {
                return UnitCollection.Count;
            }
        }

        /// <summary>
        /// Adds the inherited unit-less quantity to the unit count, so 3 plain pieces and 2 unit
        /// rows give 5.
        /// </summary>
        [NotMapped]
        public int QuantityWithoutConfiguration
        {
            get { return QuantityWithoutUnit + QuantityWithUnit; }
        }

        [NotMapped]
        public int Quantity
        {
            get
            {
                return QuantityWithoutConfiguration;
            }
        }

        /// <summary>
        /// The name is matched case-insensitively; "sell" and "source" both return the parent sale
        /// and any other name returns null. A null name throws on ToLower.
        /// </summary>
        public override object GetRelatedObject(string Name)
        {
            switch (Name.ToLower())
            {
                case "sell":
                    return Sell;
                case "source":
                    return Sell;
                default:
                    return null;
            }
        }

        /// <summary>
        /// EntityType is matched case-sensitively, and an unknown type leaves the item unchanged.
        /// Entity must be of the type its key names, or the cast throws.
        /// </summary>
        public override void Load(string EntityType, object Entity, Ralvaro.Model.Context DB)
        {
            switch (EntityType)
            {
                case "assembly":
                    this.IdAssembly = ((Assembly)Entity).Id;
                    this.Assembly = (Assembly)Entity;
                    this.Type = Ralvaro.Model.SellItemType.Assembly;
                    this.Title = ((Assembly)Entity).Title;
                    break;
                case "product":
                    this.IdProduct = ((Product)Entity).Id;
                    this.Product = (Product)Entity;
                    this.Type = Ralvaro.Model.SellItemType.Product;
                    this.Title = ((Product)Entity).GetTitle();
                    // The price source is read from the first Setting row, so the context must
                    // hold at least one; First throws otherwise.
                    Ralvaro.Platform.Database.Context db = (Ralvaro.Platform.Database.Context)DB;
                    Ralvaro.Platform.Database.Setting setting = db.Setting.First();
                    if (setting.SellItemPriceSource == Ralvaro.Model.SellItemPriceSource.Product)
                    {
                        this.Price = ((Product)Entity).GetPrice();
                    }
                    else
                    {
                        // Any source other than Product uses the product's last order price.
                        this.Price = ((Product)Entity).LastOrderPrice;
                    }
                    break;
                case "buy_item":
                    // The product link and type are set only when the buy item has a product, but
                    // the title, quantity and price are copied in every case.
                    if (((BuyItem)Entity).Product!= null)
                    {
                        this.IdProduct = ((BuyItem)Entity).IdProduct;
                        this.Product = ((BuyItem)Entity).Product;
                        this.Type = Ralvaro.Model.SellItemType.Product;
                    }
                    
                    this.Title = ((BuyItem)Entity).Title;
                    // Convert.ToInt16 throws if the buy quantity does not fit in a short.
                    this.QuantityWithoutUnit = Convert.ToInt16(((BuyItem)Entity).QuantityWithoutUnit);
                    this.Price = ((BuyItem)Entity).Price;
                    break;
            }
        }
    }
}
