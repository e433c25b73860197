/*
 * Stores a quantity for a purchase line in buy_item_configuration. It exposes its IdBuyItem key
 * through the ITradeItemConfiguration interface as IdTradeItem.
 */
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("buy_item_configuration")]
    public class BuyItemConfiguration : ITradeItemConfiguration
    {
        public int Id { get; set; }

        public int IdBuyItem { get; set; }

        public short Quantity { get; set; } = 1;

        public virtual BuyItem BuyItem { get; set; }

        /// <summary>
        /// Reading or writing IdTradeItem goes straight to IdBuyItem.
        /// </summary>
        int ITradeItemConfiguration.IdTradeItem
        {
            get
            {
                return this.IdBuyItem;
            }

            set
            {
                this.IdBuyItem = value;
            }
        }
    }
}
