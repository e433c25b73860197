using Ralvaro.Utilities;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using Context = Ralvaro.Platform.Database.Context;
using ProductImage = Ralvaro.Platform.Database.ProductImage;

namespace Ralvaro.Platform
{
    public static class ImageHelper
    {
        /// <summary>
        /// Longer side of the stored miniature, the size of the gallery thumbnails.
        /// </summary>
        private const int MiniatureSize = 96;

        /// <summary>
        /// Stores the bytes as the product image's picture, creating the image row on first use,
        /// together with a PNG miniature. Nothing is saved here.
        /// </summary>
        public static void SaveImage(ProductImage productImage, byte[] content, Context context)
        {
            if (productImage.Image == null)
            {
                productImage.Image = context.Image.Add(context.Image.Create());
            }
            if (productImage.Image.ImageMiniature == null)
            {
                productImage.Image.ImageMiniature = new Database.ImageMiniature();
            }

            productImage.Image.Value = content;

            using (var source = new MemoryStream(content))
            using (var image = Image.FromStream(source))
            using (var miniature = image.ResizeImage(new Size(MiniatureSize, MiniatureSize), true))
            using (var result = new MemoryStream())
            {
                miniature.Save(result, ImageFormat.Png);
                productImage.Image.ImageMiniature.Value = result.ToArray();
            }
        }
    }
}
