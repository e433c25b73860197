/*
 * Maps the integration_shop_product_image table, linking a shop product to an optional image; it
 * implements IExportable, but every export member throws NotSupportedException.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using Ralvaro.Model;

namespace Ralvaro.Platform.Database
{
    [Table("integration_shop_product_image")]
    public class IntegrationShopProductImage : IExportable
    {
        /// <summary>
        /// ShopId and Id form a composite key, and Column Order fixes its order as ShopId first,
        /// then Id.
        /// </summary>
        [Key]
        [Column(Order = 0)]
        public int ShopId { get; set; }
        [Key]
        [Column(Order = 1)]
        public int Id { get; set; }

        public string ShopProductId { get; set; }
        /// <summary>
        /// Nullable, so a row may exist with no image attached.
        /// </summary>
        public int? ImageId { get; set; }

        /// <summary>
        /// ShopId and ShopProductId together are matched, in this order, against
        /// IntegrationShopProduct's composite key.
        /// </summary>
        [ForeignKey("ShopId,ShopProductId")]
        public virtual IntegrationShopProduct IntegrationShopProduct { get; set; }

        [ForeignKey("ImageId")]
        public virtual Image Image { get; set; }

        public string GetAttribute(string Name)
        {
            throw new NotSupportedException();
        }

        public object GetRelatedObject(string Name)
        {
            throw new NotSupportedException();
        }

        public List<IExportable> GetRelatedObjects(string Name, Ralvaro.Model.Context DB)
        {
            throw new NotSupportedException();
        }

        public object GetValue(string Name)
        {
            throw new NotSupportedException();
        }
    }
}
