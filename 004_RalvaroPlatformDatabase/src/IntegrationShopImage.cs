/*
 * A row of integration_shop_image that links an image of an external shop product to an optional
 * local Image, keyed by shop and id. It implements IExportable, but every export member throws
 * NotSupportedException, so export code that reaches an instance fails.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("integration_shop_image")]
    public class IntegrationShopImage : Ralvaro.Model.IExportable
    {
        [Key, Column(Order = 0)]
        public int ShopId { get; set; }

        [Key, Column(Order = 1)]
        public int Id { get; set; }

        public string ShopProductId { get; set; }

        public int? ImageId { get; set; }

        /// <summary>
        /// The composite key lists ShopId then ShopProductId, in the same order as
        /// IntegrationShopProduct's key (ShopId, Id). The image therefore always points at a
        /// product of its own shop.
        /// </summary>
        [ForeignKey("ShopId,ShopProductId")]
        public virtual IntegrationShopProduct IntegrationShopProduct { get; set; }

        [ForeignKey("ImageId")]
        public virtual Image Image { get; set; }

        #region IExportable
        public string GetAttribute(string Name)
        {
            throw new NotSupportedException();
        }

        public object GetRelatedObject(string Name)
        {
            throw new NotSupportedException();
        }

        public List<Model.IExportable> GetRelatedObjects(string Name, Model.Context DB)
        {
            throw new NotSupportedException();
        }

        public object GetValue(string Name)
        {
            throw new NotSupportedException();
        }
        #endregion
    }
}
