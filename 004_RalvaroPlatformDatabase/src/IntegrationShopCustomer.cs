/*
 * Maps a customer id within one shop, keyed by ShopId and Id, to a Customer. CustomerId may be
 * null when no customer is linked.
 */
using Ralvaro.Model;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("integration_shop_customer")]
    public class IntegrationShopCustomer
    {
        [Key, Column(Order = 0)]
        public int ShopId { get; set; }

        [Key, Column(Order = 1)]
        public int Id { get; set; }

        public int? CustomerId { get; set; }

        public virtual Customer Customer { get; set; }
    }
}
