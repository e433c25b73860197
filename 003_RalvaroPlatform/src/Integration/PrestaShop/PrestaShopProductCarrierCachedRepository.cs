/*
 * Keeps an in-memory list of every product_carrier row, so lookups by product id need no further
 * API call. Fill loads or reloads the list. Until Fill succeeds, lookups return empty results.
 */
using System.Collections.Generic;
using System.Linq;

namespace Ralvaro.Platform.Integration.PrestaShop
{
    public class PrestaShopProductCarrierCachedRepository
    {
        private readonly PrestaShopCrudApiClient client;
        private readonly List<ProductCarrier> cache = new List<ProductCarrier>();

        public PrestaShopProductCarrierCachedRepository(System.Uri uri)
        {
            client = new PrestaShopCrudApiClient(uri);
        }

        public PrestaShopProductCarrierCachedRepository(System.Uri uri, string tablePrefix)
        {
            client = new PrestaShopCrudApiClient(uri, tablePrefix);
        }

        public void Fill()
        {
            cache.Clear();
            // The list is cleared before the blocking fetch, so a failed fetch leaves the cache
            // empty, not stale.
            cache.AddRange(client.GetProductCarrierCollectionAsync().GetAwaiter().GetResult());
        }

        public IEnumerable<ProductCarrier> GetByProductIdFromCache(int productId)
        {
            // ToList returns a snapshot, so a later Fill does not change results already handed
            // out.
            return cache.Where(x => x.id_product == productId).ToList();
        }
    }
}
