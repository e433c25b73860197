/*
 * Maps an image of a product, with a name, a URL, a Sequence and an optional stored Image. It
 * declares IExportable so it can be passed where exportable entities are expected.
 */
using Ralvaro.Model;
using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("product_image")]
    public class ProductImage : IExportable
    {
        #region ### Properties ###

        public int Id { get; set; }
        /// <summary>
        /// ProductId is nullable, so a ProductImage row can exist without a product. ImageId is
        /// nullable too, so a row may have only a Url.
        /// </summary>
        public int? ProductId { get; set; }
        public string Name { get; set; }
        public string Url { get; set; }
        public int Sequence { get; set; }
        public int? ImageId { get; set; }

        #endregion

        #region ### Relations ###

        [ForeignKey("ImageId")]
        public virtual Image Image { get; set; }

        [ForeignKey("ProductId")]
        public virtual Product Product { get; set; }

        #endregion

        public ProductImage()
        {
        }

        public string GetAttribute(string name)
        {
            throw new System.NotImplementedException();
        }

        public object GetRelatedObject(string name)
        {
            throw new System.NotImplementedException();
        }

        public List<IExportable> GetRelatedObjects(string name, Ralvaro.Model.Context context)
        {
            throw new System.NotImplementedException();
        }

        public object GetValue(string name)
        {
            throw new System.NotImplementedException();
        }
    }
}
