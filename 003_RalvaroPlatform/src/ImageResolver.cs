using System.Drawing;
using Context = Ralvaro.Platform.Database.Context;

namespace Ralvaro.Platform
{
    /// <summary>
    /// Resolves the image names a document template may use to the owner's images in the settings
    /// row: "logo" and "signature"; any other name gives null.
    /// </summary>
    public class ImageResolver : IImageResolver
    {
        private readonly Context context;

        public ImageResolver(Context context)
        {
            this.context = context;
        }

        public Image Resolve(string name)
        {
            switch (name)
            {
                case "logo":
                    return Database.Setting.GetOwnerLogoImage(context);
                case "signature":
                    return Database.Setting.GetOwnerLogoSignature(context);
                default:
                    return null;
            }
        }
    }
}
