/*
 * Static helpers that work out each value of an Aukro listing for an offer: category, title,
 * description, images, prices, quantity, parameter options, image bytes and bank account. Most
 * getters follow a fallback chain. A value set explicitly on the offer wins, then its product,
 * then the product's parent product, and finally a global Setting or AukroConfiguration value. The
 * class keeps no state. Callers pass in the Setting, the configuration deserialized from it, and a
 * Context used for lookups and template composition. The listing handler calls these getters when
 * it records a listed item.
 */
using Ralvaro.Platform.Database;
using Ralvaro.Platform.Integration.Aukro.cz.aukro.webapi;
using Ralvaro.Platform.Text;
using Ralvaro.Utilities;
using System;
using System.Collections.Generic;
using System.ComponentModel.Design;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Net;

namespace Ralvaro.Platform.Integration.Aukro
{
    public static class AukroOfferHelper
    {
        #region Methods (15) 

        /// <summary>
        /// Resolution order is a configured mapping from product parameter option to category, then
        /// the product's own categories, then the same search on the parent product, and otherwise
        /// null.
        /// </summary>
        public static IntegrationAukroCategory GetCategory(Product product, AukroConfiguration configuration, Context context)
        {
            if ((configuration != null) && (configuration.ProductParameterOptionIdToCategoryIdMappingCollection != null))
            {
                // The first parameter value whose option id is a mapping key wins. Once a match is
                // found, its mapped category is returned directly, and category membership is not
                // consulted.
                var productParameterValue = product.ParameterValueCollection.FirstOrDefault(x => x.OptionId != null && configuration.ProductParameterOptionIdToCategoryIdMappingCollection.ContainsKey(x.OptionId.Value));

                if (productParameterValue != null)
                {
                    return context.IntegrationAukroCategory.Find(configuration.ProductParameterOptionIdToCategoryIdMappingCollection[productParameterValue.OptionId.Value]);
                }
            }

            // Deeper categories are tried first, so the most specific assignment wins. If a
            // product is in a depth-2 and a depth-1 category, the depth-2 one and its ancestors
            // are searched before the depth-1 one.
            foreach (var productCategory in product.CategoryCollection.OrderByDescending(x => x.Category.Depth))
            {
                var category = GetCategory(productCategory.Category);

                if (category != null)
                {
                    return category;
                }
            }

            if (product.ParentProduct != null)
            {
                // Recursion passes the same configuration, so a variant without its own category
                // inherits its parent's mapping or category.
                return GetCategory(product.ParentProduct, configuration, context);
            }

            return null;
        }

        /// <summary>
        /// Walks up the parent chain and returns the first Aukro category it finds. It returns null
        /// when the root has none. The category passed in must be non-null.
        /// </summary>
        public static IntegrationAukroCategory GetCategory(Category category)
        {
            if (category.IntegrationAukroCategory != null)
            {
                return category.IntegrationAukroCategory;
            }
            else if (category.Parent != null)
            {
                return GetCategory(category.Parent);
            }
            else
            {
                return null;
            }
        }

        /// <summary>
        /// The offer's own template beats the default template from settings. Without either, the
        /// product's plain description is returned, so offer.Product must then be set.
        /// </summary>
        public static string GetDescription(IntegrationAukroOffer offer, Setting setting, Context context)
        {
            if (offer.Template != null)
            {
                using (var composer = new TextComposer(context))
                {
                    return composer.Compose(offer, offer.Template.Content, true, null);
                }
            }
            else if (setting.IntegrationAukroDefaultTemplate != null)
            {
                using (var composer = new TextComposer(context))
                {
                    return composer.Compose(offer, setting.IntegrationAukroDefaultTemplate.Content, true, null);
                }
            }
            else
            {
                return offer.Product.Description;
            }
        }

        /// <summary>
        /// When the public API is in use, up to 24 of the product's own images are taken in
        /// Sequence order, with no parent fallback. Otherwise the fallback list below is capped at
        /// 8 if multiple images are enabled, or at 1 if not. The configuration must be non-null
        /// here.
        /// </summary>
        public static IEnumerable<ProductImage> GetImageCollection(IntegrationAukroOffer offer, AukroConfiguration configuration, Setting setting)
        {
            if (configuration.UsePublicAPI && offer.Product != null)
            {
                return offer.Product.ImageCollection.OrderBy(x => x.Sequence).Take(24);
            }

            var result = GetImageCollection(offer);

            if (setting.IntegrationAukroImageCollectionEnabled)
            {
                return result.Take(8);
            }
            else
            {
                return result.Take(1);
            }
        }

        /// <summary>
        /// Uses the product's images if it has any, otherwise its parent's. Name breaks ties in
        /// Sequence. The result is empty when there is no product or neither has images. The
        /// sequences are lazy, so callers that index them should materialize them first.
        /// </summary>
        private static IEnumerable<ProductImage> GetImageCollection(IntegrationAukroOffer offer)
        {
            if (offer.Product != null)
            {
                if (offer.Product.ImageCollection.Any())
                {
                    return offer.Product.ImageCollection.OrderBy(x => x.Sequence).ThenBy(x => x.Name);
                }
                else if (offer.Product.ParentProduct != null)
                {
                    return offer.Product.ParentProduct.ImageCollection.OrderBy(x => x.Sequence).ThenBy(x => x.Name);
                }
            }

            return new List<ProductImage>();
        }

        /// <summary>
        /// An explicit start price is returned as entered, without the adjustment below. Otherwise
        /// the product price is adjusted. With neither available, InvalidOperationException is
        /// thrown.
        /// </summary>
        public static decimal GetPrice(IntegrationAukroOffer offer, Setting setting)
        {
            if (offer.PriceStart.HasValue)
            {
                return offer.PriceStart.Value;
            }
            else if (offer.Product != null)
            {
                return GetPrice(offer.Product.GetPrice(), setting);
            }
            else
            {
                throw new InvalidOperationException();
            }
        }

        /// <summary>
        /// An explicit buy-now price wins. Otherwise the product's own price is used only if it has
        /// price rows, then the parent's if the parent has rows. If none of these apply,
        /// InvalidOperationException is thrown.
        /// </summary>
        public static decimal GetBuyNowPrice(IntegrationAukroOffer offer, Setting setting)
        {
            if (offer.PriceBuyNow.HasValue)
            {
                return offer.PriceBuyNow.Value;
            }
            else if (offer.Product != null)
            {
                if (offer.Product.ProductPrice.Any())
                {
                    return GetPrice(offer.Product.GetPrice(), setting);
                }
                else if (offer.Product.ParentProduct != null && offer.Product.ParentProduct.ProductPrice.Any())
                {
                    return GetPrice(offer.Product.ParentProduct.GetPrice(), setting);
                }
            }

            throw new InvalidOperationException();
        }

        /// <summary>
        /// Applies the synchronization coefficient, clamps the result to within the allowed
        /// difference of the base price, snaps it to the rounding step and rounds to a whole
        /// number. For example, 1000 × 1.15 = 1150, a max difference of 100 clamps it to 1100, and
        /// a step of 50 keeps 1100.
        /// </summary>
        private static decimal GetPrice(decimal startPrice, Setting setting)
        {
            decimal result = startPrice * setting.SynchronizationPriceCoefficient;

            if (setting.SynchronizationPriceMaxDifference.HasValue)
            {
                result = Math.Min(Math.Max(result, startPrice - setting.SynchronizationPriceMaxDifference.Value), startPrice + setting.SynchronizationPriceMaxDifference.Value);
            }

            if (setting.SynchronizationPriceRounding.HasValue)
            {
                // decimal Math.Round uses banker's rounding. With a step of 50, 1075/50 = 21.5
                // becomes 22 (1100), but 1025/50 = 20.5 becomes 20 (1000).
                result = Math.Round(result / setting.SynchronizationPriceRounding.Value) * setting.SynchronizationPriceRounding.Value;
            }

            return Math.Round(result);
        }

        /// <summary>
        /// Quantity is capped at 999. An explicit offer quantity wins. Otherwise the product's
        /// available quantity is converted to int, which requires offer.Product.
        /// </summary>
        public static int GetQuantity(IntegrationAukroOffer offer)
        {
            if (offer.Quantity.HasValue)
            {
                return Math.Min(offer.Quantity.Value, 999);
            }
            else
            {
                return Math.Min(Convert.ToInt32(offer.Product.QuantityAvailable), 999);
            }
        }

        /// <summary>
        /// A title template in settings overrides everything. Otherwise, the first product category
        /// with a configured prefix gives "prefix + space + product title". Failing that, a variant
        /// uses its parent's title and other products use their own. With no template and no
        /// product, the result is an empty string.
        /// </summary>
        public static string GetTitle(IntegrationAukroOffer offer, AukroConfiguration configuration, Setting setting, Context context)
        {
            System.String title = string.Empty;

            if (!string.IsNullOrEmpty(setting.IntegrationAukroTitleTemplate))
            {
                using (var composer = new TextComposer(context))
                {
                    title = composer.Compose(offer, setting.IntegrationAukroTitleTemplate, false, null);
                }
            }
            else if (offer.Product != null)
            {
                if (configuration.CategoryIdToTitlePrefixMappingCollection != null && offer.Product.CategoryCollection.Any(x => configuration.CategoryIdToTitlePrefixMappingCollection.ContainsKey(x.CategoryId)))
                {
                    // In this branch the variant's own title is used even when it has a parent
                    // product.
                    title = configuration.CategoryIdToTitlePrefixMappingCollection[offer.Product.CategoryCollection.First(x => configuration.CategoryIdToTitlePrefixMappingCollection.ContainsKey(x.CategoryId)).CategoryId] + " " + offer.Product.GetTitle();
                }
                else if (offer.Product.ParentProduct != null)
                {
                    title = offer.Product.ParentProduct.GetTitle();
                }
                else
                {
                    title = offer.Product.GetTitle();
                }
            }

            // Titles are cut to at most 70 characters. Shorter titles are returned unchanged.
            return title.Substring(0, Math.Min(title.Length, 70));
        }

        /// <summary>
        /// Picks the Aukro option for one category parameter. An explicit offer entry wins,
        /// returning its first option. An entry with no options yields null without any fallback.
        /// With no entry, the product's mappings are tried, then the parameter's default option.
        /// </summary>
        public static IntegrationAukroParameterOption GetSelectedParameterOption(IntegrationAukroOffer offer, IntegrationAukroCategoryParameter categoryParameter, AukroConfiguration configuration, Context context)
        {
            var offerParameter = offer.ParameterCollection.FirstOrDefault(x => x.CategoryParameter == categoryParameter);

            if (offerParameter != null && offerParameter.OptionCollection.Any())
            {
                return offerParameter.OptionCollection.First().ParameterOption;
            }
            else if (offerParameter == null)
            {
                if (offer.Product != null)
                {
                    if (HasProductOptionMapping(offer, configuration))
                    {
                        // HasProductOptionMapping has already checked that some product category
                        // is a key, so First cannot fail. When several categories map, the first
                        // in collection order is used.
                        var parameterOption = configuration.CategoryIdToParameterOptionMappingCollection[offer.Product.CategoryCollection.Where(x => configuration.CategoryIdToParameterOptionMappingCollection.ContainsKey(x.CategoryId)).First().CategoryId];

                        // The mapped option is used only if it belongs to this very parameter and
                        // appears among its options. Otherwise the search continues.
                        if (categoryParameter.Parameter.Id == parameterOption.ParameterId &&
                            categoryParameter.Parameter.OptionCollection.Any(x => x.Id == parameterOption.Id))
                        {
                            return categoryParameter.Parameter.OptionCollection.SingleOrDefault(x => x.Id == parameterOption.Id);
                        }
                    }

                    // Local only sees product parameters already loaded into the context, so a
                    // global parameter that has not been loaded is not considered.
                    var globalParameter = context.ProductParameter.Local.FirstOrDefault(x => x.Category == null && x.Product == null && x.IntegrationAukroParameter == categoryParameter.Parameter);

                    if (globalParameter != null)
                    {
                        // SingleOrDefault throws if the product has more than one mapped value for
                        // the same parameter.
                        var globalParameterValue = offer.Product.ParameterValueCollection.SingleOrDefault(x => x.ProductParameter == globalParameter && x.ProductParameterOption != null && x.ProductParameterOption.IntegrationAukroParameterOption != null);

                        if (globalParameterValue != null)
                        {
                            return globalParameterValue.ProductParameterOption.IntegrationAukroParameterOption;
                        }
                    }


                    var productParameter = offer.Product.ParameterCollection.FirstOrDefault(x => x.IntegrationAukroParameter == categoryParameter.Parameter);

                    if (productParameter != null)
                    {
                        var productParameterValue = offer.Product.ParameterValueCollection.SingleOrDefault(x => x.ProductParameter == productParameter && x.ProductParameterOption != null && x.ProductParameterOption.IntegrationAukroParameterOption != null);

                        if (productParameterValue != null)
                        {
                            return productParameterValue.ProductParameterOption.IntegrationAukroParameterOption;
                        }
                    }
                }

                // The parameter's default option applies even when the offer has no product.
                if(categoryParameter.Parameter.Setting != null)
                {
                    return categoryParameter.Parameter.Setting.DefaultOption;
                }
            }

            return null;
        }

        /// <summary>
        /// Stored image bytes are decoded. If the longer side exceeds 1024 pixels, for example
        /// 2048×1536, the image is resized to fit 1024×1024 and re-encoded in its original format.
        /// Smaller images are returned byte for byte.
        /// </summary>
        public static byte[] GetImageContent(ProductImage entity)
        {
            if (entity.Image != null)
            {
                using (var stream = new MemoryStream(entity.Image.Value))
                {
                    var image = System.Drawing.Image.FromStream(stream);

                    if (Math.Max(image.Width, image.Height) > 1024)
                    {
                        using (var resizedStream = new MemoryStream())
                        {
                            image.ResizeImage(new Size(1024, 1024), true).Save(resizedStream, image.RawFormat);

                            return resizedStream.ToArray();
                        }
                    }
                    else
                    {
                        return entity.Image.Value;
                    }
                }
            }
            else if (entity.Url != null)
            {
                // Images fetched from a URL are returned as downloaded, with no resizing. A
                // WebException yields null rather than an error.
                using (var webClient = new WebClient())
                {
                    try
                    {
                        return webClient.DownloadData(entity.Url);
                    }
                    catch (WebException)
                    {
                        return null;
                    }

                }
            }
            else
            {
                // An image with neither stored bytes nor a URL is treated as invalid.
                throw new InvalidOperationException();
            }
        }

        /// <summary>
        /// Same resize and download rules as the ProductImage overload, but stored bytes are looked
        /// up by Image id. An id takes precedence over a url.
        /// </summary>
        public static byte[] GetImageContent(int? imageId, string url, Context context)
        {
            if (imageId.HasValue)
            {
                var entity = context.Image.Find(imageId.Value);

                using (var stream = new MemoryStream(entity.Value))
                {
                    var image = System.Drawing.Image.FromStream(stream);

                    if (Math.Max(image.Width, image.Height) > 1024)
                    {
                        using (var resizedStream = new MemoryStream())
                        {
                            image.ResizeImage(new Size(1024, 1024), true).Save(resizedStream, image.RawFormat);

                            return resizedStream.ToArray();
                        }
                    }
                    else
                    {
                        return entity.Value;
                    }
                }
            }
            else if (url != null)
            {
                using (var webClient = new WebClient())
                {
                    try
                    {
                        return webClient.DownloadData(url);
                    }
                    catch (WebException)
                    {
                        return null;
                    }

                }
            }
            else
            {
                throw new InvalidOperationException();
            }
        }

        /// <summary>
        /// True only when a configuration with a category-to-option mapping exists and at least one
        /// product category is a key. offer.Product must be non-null.
        /// </summary>
        private static bool HasProductOptionMapping(IntegrationAukroOffer offer, AukroConfiguration configuration)
        {
            return configuration != null && configuration.CategoryIdToParameterOptionMappingCollection != null && offer.Product.CategoryCollection.Any(x => configuration.CategoryIdToParameterOptionMappingCollection.ContainsKey(x.CategoryId));
        }

        /// <summary>
        /// Empty strings count as missing. The fallback chain is offer, then account, then
        /// settings, then null. offer.Account must be non-null.
        /// </summary>
        public static string GetFirstBankAccountNumber(IntegrationAukroOffer offer, Setting setting)
        {
            if (!string.IsNullOrEmpty(offer.FirstBankAccountNumber))
            {
                return offer.FirstBankAccountNumber;
            }
            else if (!string.IsNullOrEmpty(offer.Account.BankAccountNumber))
            {
                return offer.Account.BankAccountNumber;
            }
            else if (!string.IsNullOrEmpty(setting.IntegrationAukroFirstBankAccountNumber))
            {
                return setting.IntegrationAukroFirstBankAccountNumber;
            }
            else
            {
                return null;
            }
        }
        #endregion Methods 
    }
}
