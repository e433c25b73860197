/*
 * Represents one purchase line in buy_item: a product, its quantity and its purchase price. The
 * quantity is split into a plain stored count and a set of units. Many read-only properties pass
 * through product or purchase data and return empty text when that link is missing. GetAttribute,
 * GetValue and GetRelatedObject answer lookups by name, and Load fills the line from a product or
 * a sell line.
 */
using Ralvaro.Model;
using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Linq;

namespace Ralvaro.Platform.Database
{
    [Table("buy_item")]
    public class BuyItem : IExportable, IDate, ILoadable, ISequence, IQuantity
    {
        /// <summary>
        /// The line starts with no units, so its quantity is at first just QuantityWithoutUnit.
        /// </summary>
        public BuyItem()
        {
            this.UnitCollection = new HashSet<BuyItemUnit>();
        }

        public int Id { get; set; }

        public int? IdBuy { get; set; }

        public int? IdProduct { get; set; }

        [StringLength(255)]
        [DisplayFormat(ConvertEmptyStringToNull = false)]
        public string Title { get; set; } = string.Empty;

        [StringLength(100)]
        [DisplayFormat(ConvertEmptyStringToNull = false)]
        public string Model { get; set; } = string.Empty;

        [StringLength(50)]
        [DisplayFormat(ConvertEmptyStringToNull = false)]
        public string Code { get; set; } = string.Empty;

        /// <summary>
        /// Only the unit-less part of the quantity is stored in the Quantity column; the Quantity
        /// property below adds the unit count to it.
        /// </summary>
        [Column("Quantity")]
        public int QuantityWithoutUnit { get; set; } = 1;

        /// <summary>
        /// Defaults to the moment of creation; the date column type keeps only the day.
        /// </summary>
        [Column("Date", TypeName = "date")]
        public DateTime Date { get; set; } = DateTime.Now;

        public decimal Price { get; set; }

        public int Sequence { get; set; }

        [NotMapped]
        public string EAN
        {
            get
            {
                if (this.Product != null)
                {
                    return this.Product.EAN;
                }
                else
                {
                    return string.Empty;
                }
            }
        }

        [NotMapped]
        public string Seller
        {
            get
            {
                // Prefers the company name. Otherwise it joins name and surname and trims, so Name
                // X with an empty surname gives X. If all three are empty, or there is no
                // purchase, the result is empty text.
                if (this.Buy != null)
                {
                    if (!string.IsNullOrEmpty(this.Buy.Company))
                    {
                        return this.Buy.Company;
                    }
                    else if (!(string.IsNullOrEmpty(this.Buy.Name) && string.IsNullOrEmpty(this.Buy.Surname)))
                    {
                        return (this.Buy.Name + " " + this.Buy.Surname).Trim();
                    }
                }

                return string.Empty;
            }
        }

        [NotMapped]
        public string SellerName
        {
            get
            {
                if (this.Buy == null)
                {
                    return string.Empty;
                }

                return this.Buy.Name;
            }
        }

        [NotMapped]
        public string SellerSurname
        {
            get
            {
                if (this.Buy == null)
                {
                    return string.Empty;
                }

                return this.Buy.Surname;
            }
        }

        [NotMapped]
        public string SKU
        {
            get
            {
                if (this.Product != null)
                {
                    return this.Product.SKU;
                }
                else
                {
                    return string.Empty;
                }
            }
        }

        [NotMapped]
        public string ParameterString
        {
            get
            {
                // The list holds at most the parent product's text, so the result is either that
                // text or empty text.
                List<string> Parameters = new List<string>();

                if (this.Product != null && this.Product.ParentProduct != null)
                {
                    Parameters.Add(this.Product.ParentProduct.ToString());
                }

                return string.Join("; ", Parameters.ToArray());
            }
        }

        [NotMapped]
        public string Place
        {
            get
            {
                if (this.Product != null)
                {
                    return this.Product.Place;
                }
                else
                {
                    return string.Empty;
                }
            }
        }

        [NotMapped]
        public string ProductModel
        {
            get
            {
                if (this.Product != null)
                {
                    return this.Product.Code;
                }
                else
                {
                    return string.Empty;
                }
            }
        }

        public virtual Buy Buy { get; set; }
        public virtual Product Product { get; set; }

        public string GetAttribute(string name)
        {
            // A name of the form sum_/_N returns the line total divided by N with two decimals:
            // price 100, quantity 3 and sum_/_4 give 75.00. The prefix is matched
            // case-insensitively, and dots in N become commas before parsing with the current
            // culture.
            if (name.ToLower().StartsWith("sum_/_"))
            {
                decimal divider = 0;

                if (decimal.TryParse(name.Substring(6).Replace(".", ","), out divider))
                {
                    return (this.Price * this.QuantityWithoutConfiguration / divider).ToString("f2");
                }
            }
            else if (name.ToLower().StartsWith("price_/_"))
            {
                // price_/_N divides only the unit price by N, so price 100 with price_/_8 gives
                // 12.50 in the current culture's number format.
                decimal divider = 0;

                if (decimal.TryParse(name.Substring(8).Replace(".", ","), out divider))
                {
                    return (this.Price / divider).ToString("f2");
                }
            }
            else if (name.ToLower().StartsWith("product:"))
            {
                // product: passes the rest of the name to the product, so product:ean asks the
                // product for ean. The method returns null when there is no product, the divider
                // cannot be parsed or no prefix matches.
                if (this.Product != null)
                {
                    return this.Product.GetAttribute(name.Substring(8));
                }
            }

            return null;
        }

        public string BuyStatus
        {
            get
            {
                if (this.Buy == null)
                {
                    return null;
                }

                // Returns the purchase's status text, or null when the line has no purchase.
                return this.Buy.Status.Value;
            }
        }

        public object GetRelatedObject(string Name)
        {
            Name = Name.ToLower();

            if (Name == "buy" || Name == "source")
            {
                return this.Buy;
            }

            return null;
        }

        public List<IExportable> GetRelatedObjects(string Name, Ralvaro.Model.Context DB)
        {
            return null;
        }

        public int GetSequence()
        {
            return this.Sequence;
        }

        public void SetSequence(int value)
        {
            this.Sequence = value;
        }

        /// <summary>
        /// Counts units too, while GetQuantity returns and SetQuantity sets only the plain part. A
        /// line with 2 plain and 3 units has Quantity 5 but GetQuantity 2.
        /// </summary>
        public int Quantity
        {
            get
            {
                return this.QuantityWithoutConfiguration;
            }
        }

        public int GetQuantity(string Type = null)
        {
            return this.QuantityWithoutUnit;
        }

        public int QuantityWithoutConfiguration
        {
            get
            {
                return this.QuantityWithoutUnit + this.QuantityWithUnit;
            }
        }

        public int QuantityWithUnit
        {
            get
            {
                return this.UnitCollection.Count;
            }
        }

        public void SetQuantity(int value, string type = null)
        {
            // The value passes through Int16 conversion, so numbers outside the short range throw
            // OverflowException and nothing is stored.
            this.QuantityWithoutUnit = Convert.ToInt16(value);
        }

        public virtual HashSet<BuyItemUnit> UnitCollection { get; set; }

        public object GetValue(string name)
        {
            if (name.ToLower() == "date")
            {
                return this.Date;
            }
            else
            {
                return null;
            }
        }

        public void Load(string EntityType, object Entity, Ralvaro.Model.Context DB)
        {
            // From a product the line takes its title and its last purchase code and price; the
            // quantity keeps its current value.
            if (EntityType == "product")
            {
                this.IdProduct = ((Product)Entity).Id;
                this.Product = (Product)Entity;

                this.Title = ((Product)Entity).GetTitle();
                this.Code = ((Product)Entity).LastBuyCode;
                this.Price = ((Product)Entity).LastBuyPrice;
            }
            else if (EntityType == "sell_item")
            {
                // From a sell line it copies product, title, plain quantity and price, but not the
                // code or units.
                this.IdProduct = ((SellItem)Entity).IdProduct;
                this.Product = ((SellItem)Entity).Product;
                this.Title = ((SellItem)Entity).Title;
                this.QuantityWithoutUnit = ((SellItem)Entity).QuantityWithoutUnit;
                this.Price = ((SellItem)Entity).Price;
            }
        }
    }
}
