/*
 * Maps rows of v_ui_sell_action, each pairing an action rule with a sell and carrying display
 * strings for status, payment, delivery, item and customer.
 */
using System;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database.Views
{
    [Table("v_ui_sell_action")]
    public class SellActionUserInterfaceView
    {
        /// <summary>
        /// Composite key of ActionRuleId and SellId; EF needs the Column order to know the key
        /// order, and the same two columns back the SellAction and Sell navigations.
        /// </summary>
        [Key, Column(Order = 0)]
        public int ActionRuleId { get; set; }

        [Key, Column(Order = 1)]
        public int SellId { get; set; }


        public string Status { get; set; }

        public string PaymentType { get; set; }

        public string DeliveryType { get; set; }


        public DateTime DateCreated { get; set; }


        public string Item { get; set; }

        public string Customer { get; set; }


        public decimal Value { get; set; }


        #region Navigation

        [ForeignKey(nameof(ActionRuleId))]
        public virtual SellAction SellAction { get; set; }

        [ForeignKey(nameof(SellId))]
        public virtual Sell Sell { get; set; }
        #endregion
    }
}
