/*
 * Maps cache_sell_action, which links a sell action to a sale; the composite key (ActionRuleId,
 * SellId) lets each pair exist at most once.
 */
using Ralvaro.Model;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Data.Entity;

namespace Ralvaro.Platform.Database
{
    [Table("cache_sell_action")]
    public class  SellActionCache
    {
        public SellActionCache()
        {
        }
        [Key]
        [Column(Order = 0)]
        public int ActionRuleId { get; set; }
        [Key]
        [Column(Order = 1)]
        public int SellId { get; set; }
        /// <summary>
        /// ActionRuleId resolves to a SellAction, whose Id is shared with its rule.
        /// </summary>
        [ForeignKey("ActionRuleId")]
        public virtual SellAction SellAction { get; set; }
        [ForeignKey("SellId")]
        public virtual Sell Sell { get; set; }
    }
}
