/*
 * Supplies named collections of a sale as IExportable lists: its invoices, its items in three
 * selections, and its payments. Each call builds a new list from the sale's collections, and an
 * unknown name returns null.
 */
using Ralvaro.Model;
using Ralvaro.Platform.Database;
using System;
using System.Collections.Generic;
using System.Linq;

namespace Ralvaro.Platform.Text.Resolve.CollectionReaders
{
    class SellCollectionReader : ICollectionReader
    {
        readonly Model.Context DB;
        IDictionary<string, Func<Sell, IList<IExportable>>> Functions;

        public SellCollectionReader(Model.Context DB)
        {
            this.DB = DB;

            // OfType drops elements that are not IExportable. Sequence ordering is stable, so ties
            // keep their collection order, and "product_items" leaves out Discount and Postage
            // lines. "payments" merges the sale's own payments with those of each invoice, and
            // Union removes duplicates, so a payment reachable both ways appears only once.
            Functions = new Dictionary<string, Func<Sell, IList<IExportable>>>
            {
                { "invoices", (x) => { return x.InvoiceCollection.OfType<IExportable>().ToList(); } },
                { "items", (x) => { return x.ItemCollection.OrderBy(i => i.Sequence).OfType<IExportable>().ToList(); } },
                { "items_ordered_by_title", (x) => { return x.ItemCollection.OrderBy(i => i.Title).OfType<IExportable>().ToList(); } },
                { "payments", (x) => { return x.PaymentCollection.Union(x.InvoiceCollection.SelectMany((y) => y.PaymentCollection)).OfType<IExportable>().ToList(); } },
                { "product_items" , (x) => { return x.ItemCollection.Where((i) => i.Type != SellItemType.Discount && i.Type != SellItemType.Postage).OrderBy(i => i.Sequence).OfType<IExportable>().ToList(); } }
            };
        }

        public IList<IExportable> GetCollection(object entity, string name)
        {
            if (Functions.ContainsKey(name))
            {
                return Functions[name](entity as Sell);
            }
            else
            {
                return null;
            }
        }
    }
}
