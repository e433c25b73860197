/*
 * An invoice line with title, unit price, quantity and sequence. All four export members forward
 * to the linked SellItem and return null when the line has none, so lines without a sell item
 * export nothing.
 */
using System.ComponentModel.DataAnnotations.Schema;
using System.ComponentModel.DataAnnotations;
using System.Collections.Generic;
using Ralvaro.Model;

namespace Ralvaro.Platform.Database
{
    [Table("invoice_item")]
    public class InvoiceItem : IExportable
    {
        public int Id { get; set; }

        /// <summary>
        /// Together with IdInvoicePrefix, this matches the invoice's composite key.
        /// </summary>
        public int IdInvoice { get; set; }

        [StringLength(8)]
        public string IdInvoicePrefix { get; set; }

        public int? IdSellItem { get; set; }

        [StringLength(255)]
        public string Title { get; set; } = string.Empty;

        public decimal Price { get; set; }

        /// <summary>
        /// The quantity defaults to 1. As a short, it cannot exceed 32767.
        /// </summary>
        public short Quantity { get; set; } = 1;

        public int Sequence { get; set; }

        public virtual Invoice Invoice { get; set; }

        public virtual InvoiceItemVat InvoiceItemVat { get; set; }

        [ForeignKey("IdSellItem")]
        public virtual SellItem SellItem { get; set; }

        #region IExportable
        public string GetAttribute(string name)
        {
            if (SellItem != null)
                return SellItem.GetAttribute(name);
            else
                return null;
        }

        public object GetRelatedObject(string name)
        {
            if (SellItem != null)
                return SellItem.GetRelatedObject(name);
            else
                return null;
        }

        public List<IExportable> GetRelatedObjects(string name, Model.Context context)
        {
            if (SellItem != null)
                return SellItem.GetRelatedObjects(name, context);
            else
                return null;
        }

        public object GetValue(string name)
        {
            if (SellItem != null)
                return SellItem.GetValue(name);
            else
                return null;
        }
        #endregion
    }
}
