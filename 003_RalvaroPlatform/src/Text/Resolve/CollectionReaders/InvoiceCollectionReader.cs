/*
 * Maps three names to lists taken from an Invoice. "items" gives every item ordered by Sequence,
 * and "payments" gives the payments in stored order. "product_items" gives the items ordered by
 * Sequence but leaves out any item whose SellItem has type Postage or whose Title equals the fixed
 * literal. Unknown names return null.
 */
using Ralvaro.Model;
using Ralvaro.Platform.Database;
using System;
using System.Collections.Generic;
using System.Linq;

namespace Ralvaro.Platform.Text.Resolve.CollectionReaders
{
    class InvoiceCollectionReader : ICollectionReader
    {
        private readonly Ralvaro.Model.Context Context;
        private readonly IDictionary<string, Func<Invoice, IList<IExportable>>> Functions;

        public InvoiceCollectionReader(Ralvaro.Model.Context DB)
        {
            Context = DB;
            Functions = new Dictionary<string, Func<Invoice, IList<IExportable>>>
            {
                { "items", x => x.ItemCollection.OrderBy(i => i.Sequence).OfType<IExportable>().ToList() },
                { "payments", x => x.PaymentCollection.OfType<IExportable>().ToList() },
                { "product_items", x => x.ItemCollection.Where(i => (i.SellItem == null || i.SellItem.Type != SellItemType.Postage) && i.Title != "Poštovné").OrderBy(i => i.Sequence).OfType<IExportable>().ToList() }
            };
        }

        /// <summary>
        /// The entity must be an Invoice, or the cast throws.
        /// </summary>
        public IList<IExportable> GetCollection(object Entity, string Name)
        {
            if (Functions.ContainsKey(Name))
            {
                return Functions[Name].Invoke((Invoice)Entity);
            }
            else
            {
                return null;
            }
        }
    }
}
