/*
 * Fits a resolved image into its element's box while keeping the image's aspect ratio, centers it
 * along the axis with space left over, and adds it to the page. Nothing is added when the image
 * cannot be resolved.
 */
using System;
using System.Drawing;
using Ralvaro.Model;

namespace Ralvaro.Platform.Drawing.Template.Processing
{
    internal class ImageElementProcessor
    {
        private readonly IImageResolver _imageResolver;
        private readonly PositionResolver _positionResolver;

        public ImageElementProcessor(IImageResolver imageResolver)
        {
            _imageResolver = imageResolver;
            _positionResolver = new PositionResolver();
        }

        public void Process(ImageElement source, IExportable entity, Page page)
        {
            Point position;
            Size size;

            var originalPosition = _positionResolver.Resolve(source);
            var originalImage = _imageResolver.Resolve(source.Source);

            if (originalImage == null)
            {
                return;
            }

            // Both ratios are width over height. Because they are computed in double, a zero
            // height gives infinity or NaN instead of throwing.
            var imageFillArea = (double)source.Size.Width / source.Size.Height;
            var originalImageArea = (double)originalImage.Width / originalImage.Height;

            // A box of 200x100 (ratio 2) holding a 400x400 image (ratio 1) is wider than the
            // image, so height fills to 100, width becomes 100/400*400 = 100, and X shifts by
            // (200-100)/2 = 50.
            if (imageFillArea > originalImageArea)
            {
                size = new Size(Convert.ToInt32(((double)source.Size.Height / originalImage.Height) * originalImage.Width), source.Size.Height);
                position = new Point(Convert.ToInt32(originalPosition.X + ((source.Size.Width - size.Width) / 2.0)), originalPosition.Y);
            }
            else
            {
                size = new Size(source.Size.Width, Convert.ToInt32(((double)source.Size.Width / originalImage.Width) * originalImage.Height));
                position = new Point(originalPosition.X, Convert.ToInt32(originalPosition.Y + ((source.Size.Height - size.Height) / 2.0)));
            }

            var image = new Image
            {
                Position = position,
                Size = size,
                Value = originalImage,
            };

            page.Image.Add(image);
        }
    }
}
