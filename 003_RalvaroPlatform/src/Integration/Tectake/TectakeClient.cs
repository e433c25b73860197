/*
 * Downloads the Tectake XML feed from the URL given at construction, deserializes it into SHOP and
 * returns its SHOPITEM entries as SHOPSHOPITEM objects in a list. One HttpClient belongs to each
 * instance and is released by Dispose, and repeated Dispose calls do nothing.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net.Http;
using System.Threading.Tasks;
using System.Xml.Serialization;

namespace Ralvaro.Platform.Integration.Tectake
{
    public class TectakeClient : IDisposable
    {
        private readonly string requestUrl;
        private readonly HttpClient httpClient;
        private bool disposedValue;

        public TectakeClient(string requestUrl)
        {
            this.requestUrl = requestUrl;
            httpClient = new HttpClient();
        }

        public async Task<IEnumerable<SHOPSHOPITEM>> GetProductCollection()
        {
            Stream stream = await httpClient.GetStreamAsync(requestUrl);

            XmlSerializer serializer = new XmlSerializer(typeof(SHOP));
            SHOP shop = (SHOP)serializer.Deserialize(stream);
            // A SHOP with no SHOPITEM collection yields an empty list, not null.
            if (shop.SHOPITEM == null)
                return new List<SHOPSHOPITEM>();

            return shop.SHOPITEM.ToList();
        }

        /// <summary>
        /// The flag is set even when disposing is false, but only the disposing path releases the
        /// HttpClient.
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

        public void Dispose()
        {
            Dispose(disposing: true);
        }
    }
}
