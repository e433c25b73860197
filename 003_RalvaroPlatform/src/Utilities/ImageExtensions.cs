using System;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace Ralvaro.Utilities
{
    public static class ImageExtensions
    {
        /// <summary>
        /// Draws the image into a new bitmap of the given size; with preserveAspectRatio the result
        /// fits inside that size, e.g. 2048x1024 into 1024x1024 gives 1024x512.
        /// </summary>
        public static Image ResizeImage(this Image image, Size size, bool preserveAspectRatio)
        {
            if (preserveAspectRatio)
            {
                var scale = Math.Min((double)size.Width / image.Width, (double)size.Height / image.Height);
                size = new Size(Math.Max(1, (int)(image.Width * scale)), Math.Max(1, (int)(image.Height * scale)));
            }

            var result = new Bitmap(size.Width, size.Height);
            using (var graphics = Graphics.FromImage(result))
            {
                graphics.InterpolationMode = InterpolationMode.HighQualityBicubic;
                graphics.DrawImage(image, 0, 0, size.Width, size.Height);
            }

            return result;
        }
    }
}
