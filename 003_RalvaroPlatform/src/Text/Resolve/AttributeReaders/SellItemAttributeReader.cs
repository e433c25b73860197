/*
 * Reads named values of a sale line item for template text. Plain names are looked up in a table
 * of lambdas built once per reader. Dotted names with a sell., product. or integration_aukro_item.
 * prefix lose the prefix and go to the reader for that related object.
 */
using Ralvaro.Platform.Database;
using Ralvaro.Platform.Text.Resolve.Values;
using System.Collections.Generic;
using System.Linq;

namespace Ralvaro.Platform.Text.Resolve.AttributeReaders
{
    public class SellItemAttributeReader : IAttributeReader
    {
        /// <summary>
        /// Keys match exactly, because the default comparer is case-sensitive. A price of 12.50 and
        /// a quantity of 3 give 37.50 for sum, total and total_price alike. Entries read from
        /// SellItemVat give 0 when it is null, and sell_id gives null when IdSell has no value.
        /// </summary>
        private readonly IDictionary<string, System.Func<SellItem, IValue>> Attributes;
        private readonly ProductAttributeReader ProductAttributeReader;
        private readonly SellAttributeReader SellAttributeReader;
        private readonly IntegrationAukroItemAttributeReader IntegrationAukroItemAttributeReader;

        public SellItemAttributeReader(Context DB)
        {
            Attributes = new Dictionary<string, System.Func<SellItem, IValue>>
            {
                { "base", x => new DecimalValue(x.SellItemVat != null ? x.SellItemVat.Base : 0) },
                { "date", x => new DateValue(x.Date) },
                { "id", x => new IntegerValue(x.Id) },
                { "integration_aukro_item_id", x => GetIntegrationAukroItemIdValue(x) },
                { "model", x => new StringValue(x.Product != null ? x.Product.Code : string.Empty) },
                { "parameters", x => new StringValue(SellHelper.GetItemParameter(x)) },
                { "price", x => new DecimalValue(x.Price) },
                { "quantity", x => new IntegerValue(x.Quantity) },
                { "sell_id", x => x.IdSell.HasValue ? new IntegerValue(x.IdSell.Value) : null },
                { "sum", x => new DecimalValue(x.Price * x.Quantity) },
                { "title", x => new StringValue(x.Title) },
                { "total", x => new DecimalValue(x.Price * x.Quantity) },
                { "total_base", x => new DecimalValue(x.SellItemVat != null ? x.SellItemVat.Base * x.Quantity : 0) },
                { "total_price", x => new DecimalValue(x.Price * x.Quantity) },
                { "total_vat", x => new DecimalValue(x.SellItemVat != null ? x.SellItemVat.Vat * x.Quantity : 0) },
                { "type", x => new StringValue("Prodej") },
                { "vat", x => new DecimalValue(x.SellItemVat != null ? x.SellItemVat.Vat : 0) },
                { "vat_rate", x => new DecimalValue(x.SellItemVat != null ? (decimal)x.SellItemVat.Rate : 0) },
            };
            ProductAttributeReader = new ProductAttributeReader(DB);
            SellAttributeReader = new SellAttributeReader(DB);
            IntegrationAukroItemAttributeReader = new IntegrationAukroItemAttributeReader(DB);
        }

        /// <summary>
        /// Uses the IntegrationAukroItemId of the first deal, or null if the item has no deals.
        /// </summary>
        private static IntegerValue GetIntegrationAukroItemIdValue(SellItem entity)
        {
            if (entity.IntegrationAukroDealCollection.Any())
            {
                return new IntegerValue(entity.IntegrationAukroDealCollection.First().IntegrationAukroItemId);
            }
            return null;
        }

        /// <summary>
        /// Prefixes are checked in the order sell., product., integration_aukro_item., so
        /// "product.code" becomes "code" for the product reader. A prefixed name whose related
        /// object is null falls through to the table, finds no dotted key and returns null. The
        /// entity must be a SellItem, because otherwise the as-casts give null and the member
        /// access throws.
        /// </summary>
        public IValue GetValue(object entity, string name)
        {
            Sell sell = (entity as SellItem).Sell;
            if (name.StartsWith("sell.") && sell != null)
            {
                return SellAttributeReader.GetValue(sell, name.Substring(5));
            }
            Product product = (entity as SellItem).Product;
            if (name.StartsWith("product.") && product != null)
            {
                return ProductAttributeReader.GetValue(product, name.Substring(8));
            }
            // Computed before the prefix test; with no deals, the null-conditional gives null
            // instead of throwing.
            IntegrationAukroItem integrationAukroItem = (entity as SellItem).IntegrationAukroDealCollection.FirstOrDefault()?.IntegrationAukroItem;
            if (name.StartsWith("integration_aukro_item.") && integrationAukroItem != null)
            {
                return IntegrationAukroItemAttributeReader.GetValue(integrationAukroItem, name.Substring(23));
            }
            if (Attributes.ContainsKey(name))
            {
                return Attributes[name]((SellItem)entity);
            }
            return null;
        }

        /// <summary>
        /// This overload ignores its arguments and always returns null.
        /// </summary>
        public IValue GetValue(object Entity, string Name, params object[] Parameters)
        {
            return null;
        }
    }
}
