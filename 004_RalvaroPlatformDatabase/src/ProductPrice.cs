/*
 * Maps product_price with a key of product id and a currency code of up to three characters. Value
 * is the decimal price, and Product loads the owning product.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    /// <summary>
    /// One price per product and currency code.
    /// </summary>
    [Table("product_price")]
    public class ProductPrice
    {
        [Key, Column(Order = 0), DatabaseGenerated(DatabaseGeneratedOption.None)]
        public int IdProduct { get; set; }

        [Key, Column(Order = 1), StringLength(3)]
        public string IdCurrency { get; set; }

        public decimal Value { get; set; }

        public virtual Product Product { get; set; }
    }
}
