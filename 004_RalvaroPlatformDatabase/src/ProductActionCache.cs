/*
 * Maps cache_product_action, which pairs an action rule with a product; the composite key
 * (ActionRuleId first, then ProductId) lets each pair appear at most once.
 */
using Ralvaro.Model;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Data.Entity;

namespace Ralvaro.Platform.Database
{
    [Table("cache_product_action")]
    public class ProductActionCache
    {
        [Key]
        [Column(Order = 0)]
        public int ActionRuleId { get; set; }
        [Key]
        [Column(Order = 1)]
        public int ProductId { get; set; }

        /// <summary>
        /// ActionRuleId resolves to a ProductAction row.
        /// </summary>
        [ForeignKey("ActionRuleId")]
        public virtual ProductAction ProductAction { get; set; }
        [ForeignKey("ProductId")]
        public virtual Product Product { get; set; }
    }
}
