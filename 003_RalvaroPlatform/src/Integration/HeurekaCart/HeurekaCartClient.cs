/*
 * Downloads an XML product feed from the URL given at construction, deserializes it with
 * XmlSerializer into SHOP and returns its SHOPITEM entries as a list. One HttpClient is created
 * per instance and released by Dispose. The disposedValue flag turns later Dispose calls into
 * no-ops.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net.Http;
using System.Threading.Tasks;
using System.Xml.Serialization;

namespace Ralvaro.Platform.Integration.HeurekaCart
{
    public class HeurekaCartClient : IDisposable
    {
        private readonly string requestUrl;
        private readonly HttpClient httpClient;
        private bool disposedValue;

        public HeurekaCartClient(string requestUrl)
        {
            this.requestUrl = requestUrl;
            httpClient = new HttpClient();
        }

        public async Task<IEnumerable<SHOPITEM>> GetProductCollection()
        {
            Stream stream = await httpClient.GetStreamAsync(requestUrl);

            XmlSerializer serializer = new XmlSerializer(typeof(SHOP));
            SHOP shop = (SHOP)serializer.Deserialize(stream);
            // If the deserialized SHOP has no SHOPITEM collection, callers get an empty list
            // rather than null.
            if (shop.SHOPITEM == null)
                return new List<SHOPITEM>();

            return shop.SHOPITEM.ToList();
        }

        /// <summary>
        /// Only the disposing path releases the HttpClient, and the flag is set in both paths, so a
        /// second call does nothing.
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
