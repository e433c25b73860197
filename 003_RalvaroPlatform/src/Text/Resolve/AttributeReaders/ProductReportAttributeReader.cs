/*
 * Values a product report as stock on hand on a given date. The "value" and "value_vat" attribute
 * names, when called with parameters, are computed here. All other names, and any call without
 * parameters, go to a ProductAttributeReader. Each product's net quantity as at the date is
 * multiplied by its GetPrice() result, and these amounts are summed across products.
 */
using Ralvaro.Platform.Database;
using Ralvaro.Platform.Models;
using Ralvaro.Platform.Text.Resolve.Values;
using System;
using System.Collections.Generic;
using System.Linq;

namespace Ralvaro.Platform.Text.Resolve.AttributeReaders
{
    internal class ProductReportAttributeReader : IAttributeReader
    {
        private readonly Context DB;
        private readonly IAttributeReader InnerReader;
        private readonly IDictionary<string, Func<ProductReportModel, object[], IValue>> Functions;

        public ProductReportAttributeReader(Context DB)
        {
            this.DB = DB;

            InnerReader = new ProductAttributeReader(DB);

            Functions = new Dictionary<string, Func<ProductReportModel, object[], IValue>>
            {
                { "value", (x, y) => GetValue(x, y) },
                { "value_vat", (x, y) => GetValueVat(x, y) },
            };
        }

        /// <summary>
        /// Without parameters, even "value" and "value_vat" go to the inner reader.
        /// </summary>
        public IValue GetValue(object Entity, string Name)
        {
            return InnerReader.GetValue(Entity, Name);
        }

        public IValue GetValue(object Entity, string Name, params object[] Parameters)
        {
            // Functions ignore the report entity itself, but the cast still requires a
            // ProductReportModel.
            if (Functions.ContainsKey(Name))
            {
                return Functions[Name]((ProductReportModel)Entity, Parameters);
            }

            return InnerReader.GetValue(Entity, Name, Parameters);
        }

        /// <summary>
        /// Counts movements dated on or before AsAt. Buys and incoming service items add stock,
        /// while sales, assembly sales and outgoing service items remove it.
        /// </summary>
        private decimal CalculateQuantity(Product Entity, DateTime AsAt)
        {
            var buyItems = Entity.BuyItemCollection.Where(x => x.Date <= AsAt).ToList();

            var sellItems = Entity.SellItemCollection.Where(x => x.Date <= AsAt).ToList();

            // Each sale of an assembly containing this product is weighted by the product's
            // quantity per assembly. For example, 3 assemblies sold at 2 units each removes 6.
            // Single requires every assembly to appear at most once in the product's assembly
            // collection.
            var assemblyItems = Entity
                .AssemblyProductCollection
                .SelectMany(x => x.Assembly.SellItem)
                .Where(x => x.Date <= AsAt)
                .ToList();

            var servisCustomerInItems = Entity.ServisCustomerProductIn.Where(x => x.ProductInDate <= AsAt).ToList();

            var servisCustomerOutItems = Entity.ServisCustomerProductOut.Where(x => x.ProductOutDate <= AsAt).ToList();

            var servisDealerInItems = Entity.ServisDealerProductIn.Where(x => x.ProductInDate <= AsAt).ToList();

            var servisDealerOutItems = Entity.ServisDealerProductOut.Where(x => x.ProductOutDate <= AsAt).ToList();

            return decimal.Zero
                + buyItems.Sum(x => x.Quantity)
                - sellItems.Sum(x => x.Quantity)
                - assemblyItems.Sum(x => x.Quantity * Entity.AssemblyProductCollection.Single(y => y.Assembly == x.Assembly).Quantity)
                + servisCustomerInItems.Sum(x => x.ProductInQuantityTotal)
                - servisCustomerOutItems.Sum(x => x.ProductOutQuantityTotal)
                + servisDealerInItems.Sum(x => x.ProductInQuantityTotal)
                - servisDealerOutItems.Sum(x => x.ProductOutQuantityTotal);
        }
        private decimal CalculateValue(DateTime AsAt)
        {
            // Loads every product into memory and values each one in turn. With no products, the
            // result is zero.
            return DB.Product.ToList().Sum(x => CalculateQuantity(x, AsAt) * x.GetPrice());
        }

        private decimal CalculateValueVat(DateTime AsAt, long Vat)
        {
            // Only products whose Vat equals the requested value contribute to the total.
            return DB.Product.ToList().Where(x => x.Vat == Vat).Sum(x => CalculateQuantity(x, AsAt) * x.GetPrice());
        }

        private DecimalValue GetValue(ProductReportModel Entity, object[] Parameters)
        {
            // One DateValue is required as the first parameter. Any parameters after it are
            // ignored.
            if (!Parameters.Any())
            {
                throw new ArgumentNullException("parameters");
            }

            if (!(Parameters.First() is DateValue))
            {
                throw new ArgumentException("Parameter is not DateTime", "parameters");
            }

            return new DecimalValue(CalculateValue(((DateValue)Parameters.First()).Value));
        }

        private DecimalValue GetValueVat(ProductReportModel Entity, object[] Parameters)
        {
            // Exactly two parameters are required, in order: a DateValue date and an IntegerValue
            // VAT.
            if (Parameters.Count() != 2)
            {
                throw new ArgumentNullException("parameters");
            }

            if (!(Parameters[0] is DateValue) || !(Parameters[1] is IntegerValue))
            {
                throw new ArgumentException("Parameter is not DateTime and Integer", "parameters");
            }

            return new DecimalValue(CalculateValueVat(((DateValue)Parameters[0]).Value, ((IntegerValue)Parameters[1]).Value));
        }
    }
}
