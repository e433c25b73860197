/*
 * Keeps one HttpClient tied to a base address and uses it to switch a product's active flag with a
 * GET request that carries the product id and the flag in its query string. The client lives until
 * Dispose, which releases it once; any later Dispose call finds the flag set and does nothing.
 */
using System;
using System.Net.Http;
using System.Threading.Tasks;

namespace Ralvaro.Platform.Integration.PrestaShop
{
    public class PrestaShopClient : IDisposable
    {
        #region Private Fields

        private readonly HttpClient httpClient;

        private bool disposedValue;

        #endregion Private Fields

        #region Public Constructors

        public PrestaShopClient(string baseAddress) => httpClient = new HttpClient { BaseAddress = new Uri(baseAddress) };

        #endregion Public Constructors

        #region Public Methods

        public async Task SetProductActivity(int productId, bool active)
        {
            // Convert.ToInt16 sends the flag as 1 or 0. A failing status code throws
            // HttpRequestException.
            using (var response = await httpClient.GetAsync($"webservice/product.php?ws_key=YOUR_WS_KEY&product_id={productId}&active={Convert.ToInt16(active)}"))
            {
                response.EnsureSuccessStatusCode();
            }
        }

        #endregion Public Methods

        #region Protected Methods

        /// <summary>
        /// When disposing is false, the HttpClient is left alone and only the flag is set.
        /// </summary>
        protected virtual void Dispose(bool disposing)
        {
            if (!disposedValue)
            {
                if (disposing)
                {
                    httpClient.Dispose();
                }

                disposedValue = true;
            }
        }

        #endregion Protected Methods

        #region Public Dispose

        public void Dispose() => Dispose(true);

        #endregion Public Dispose
    }
}
