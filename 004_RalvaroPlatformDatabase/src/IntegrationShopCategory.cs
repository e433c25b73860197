/*
 * Maps a category id within one shop to a Category entity. The key pairs ShopId and Id, and a null
 * CategoryId leaves the entry unlinked.
 */
using Ralvaro.Model;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("integration_shop_category")]
    public class IntegrationShopCategory
    {
        [Key, Column(Order = 0)]
        public int ShopId { get; set; }

        [Key, Column(Order = 1)]
        public int Id { get; set; }

        public int? CategoryId { get; set; }

        [ForeignKey("CategoryId")]
        public virtual Category Category { get; set; }
    }
}
