/*
 * Maps one row of invoice_item_vat: a byte rate, the taxable base, the VAT amount, a flag for VAT
 * included in the price, and the owning invoice item.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("invoice_item_vat")]
    public class InvoiceItemVat
    {
        public int Id { get; set; }
        public byte Rate { get; set; }
        public decimal Base { get; set; }
        public decimal Vat { get; set; }
        public bool IsIncluded { get; set; }

        public InvoiceItem InvoiceItem { get; set; }
    }
}
