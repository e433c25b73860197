/*
 * Maps the currency table, keyed by a currency code of at most three characters.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("currency")]
    public class Currency
    {
        [Key]
        [StringLength(3)]
        public string Code { get; set; }
    }
}
