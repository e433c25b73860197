/*
 * Maps an order id within one shop, keyed by ShopId and Id, to a Sell. SellId may be null when no
 * sell is linked.
 */
using Ralvaro.Model;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("integration_shop_order")]
    public class IntegrationShopOrder
    {
        [Key, Column(Order = 0)]
        public int ShopId { get; set; }

        [Key, Column(Order = 1)]
        public int Id { get; set; }

        public int? SellId { get; set; }

        public virtual Sell Sell { get; set; }
    }
}
