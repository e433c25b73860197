/*
 * Resolves named collections for a ProductConfiguration. It overrides only
 * "integration_shop_product_images" and passes every other name to a ProductCollectionReader for
 * the configuration's Product. For that name, the configuration's own shop images are returned
 * when there are any. Otherwise the base product's collection of the same name is returned.
 */
using Ralvaro.Model;
using Ralvaro.Platform.Database;
using System;
using System.Collections.Generic;
using System.Linq;
using Context = Ralvaro.Platform.Database.Context;

namespace Ralvaro.Platform.Text.Resolve.CollectionReaders
{
    class ProductConfigurationCollectionReader : ICollectionReader
    {
        private Context context;
        private IDictionary<string, Func<ProductConfiguration, IList<IExportable>>> functions;
        private ProductCollectionReader productCollectionReader;

        public ProductConfigurationCollectionReader(Context context)
        {
            this.context = context;
            this.functions = new Dictionary<string, Func<ProductConfiguration, IList<IExportable>>>
            {
                { "integration_shop_product_images", x => GetIntegrationShopProductImages(x) }
            };
            this.productCollectionReader = new ProductCollectionReader(context);
        }

        public IList<IExportable> GetCollection(object entity, string name)
        {
            if (functions.ContainsKey(name))
            {
                return functions[name].Invoke((ProductConfiguration)entity);
            }
            // Unlike the attribute reader, this passes the Product on without checking it for
            // null.
            return productCollectionReader.GetCollection(((ProductConfiguration)entity).Product, name);
        }

        private IList<IExportable> GetIntegrationShopProductImages(ProductConfiguration entity)
        {
            // Flattens the shop images of each configuration image's linked Image into one
            // sequence. For example, two configuration images with one and two shop images give
            // three items. The query is deferred, so Any and ToList each enumerate it.
            var configurationImages = entity.ProductConfigurationImageCollection.Select(x => x.Image.Image).SelectMany(x => x.IntegrationShopImageCollection);
            if (configurationImages.Any())
            {
                return configurationImages.OfType<IExportable>().ToList();
            }

            // Reached when the configuration has no images or none of them has shop images.
            return productCollectionReader.GetCollection(entity.Product, "integration_shop_product_images");
        }
    }
}
