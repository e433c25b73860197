/*
 * One row of a product stock report: quantities and values at start and end, bought and sold
 * counts, and the product itself, each readable by name through the IExportable lookups.
 */
using System;
using System.Collections.Generic;
using Ralvaro.Model;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Models
{
    public class ProductReportEntryModel : IExportable
    {
        public int Id { get; set; }

        /// <summary>
        /// Excluded from the Entity Framework mapping, so it has no column and must be assigned in
        /// code.
        /// </summary>
        [NotMapped]
        public ProductBase Product { get; set; }

        public string QuantityStart { get; set; }

        public int QuantityBuy { get; set; }

        public int QuantitySell { get; set; }

        public string QuantityEnd { get; set; }

        public string ValueStart { get; set; }

        public string ValueEnd { get; set; }

        /// <summary>
        /// Matches the lowercased name, so "Quantity_Buy" returns QuantityBuy as text such as "5".
        /// Unknown names return null, and a null name throws.
        /// </summary>
        public string GetAttribute(string Name)
        {
            switch (Name.ToLower())
            {
                case "quantity_start":
                    return QuantityStart;

                case "quantity_buy":
                    return QuantityBuy.ToString();

                case "quantity_sell":
                    return QuantitySell.ToString();

                case "quantity_end":
                    return QuantityEnd;

                case "value_start":
                    return ValueStart;

                case "value_end":
                    return ValueEnd;

                default:
                    return null;
            }
        }

        public List<IExportable> GetRelatedObjects(string Name, Context DB)
        {
            throw new NotImplementedException();
        }

        /// <summary>
        /// Only "product", in any letter case, yields the Product; every other name gives null.
        /// </summary>
        public object GetRelatedObject(string Name)
        {
            if (Name.ToLower() == "product")
            {
                return Product;
            }
            return null;
        }

        public object GetValue(string Name)
        {
            throw new NotImplementedException();
        }
    }
}
