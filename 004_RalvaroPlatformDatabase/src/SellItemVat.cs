/*
 * Maps one row of sell_item_vat: a byte rate, the taxable base, the VAT amount, an included flag,
 * and the owning sale item.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("sell_item_vat")]
    public class SellItemVat
    {
        public int Id { get; set; }
        public byte Rate { get; set; }
        public decimal Base { get; set; }
        public decimal Vat { get; set; }
        public bool IsIncluded { get; set; }

        public SellItem SellItem { get; set; }
    }
}
