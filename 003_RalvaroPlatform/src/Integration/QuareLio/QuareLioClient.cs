/*
 * Wraps one HttpClient rooted at a base address to download XML product feeds and text templates.
 * The ID and product methods deserialize the downloaded streams with XmlSerializer into the
 * QuareLio root types and flatten them into lists. Documents with no produkt element count as
 * empty. Templates are kept in a dictionary owned by the instance, and Dispose releases the
 * HttpClient.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Net;
using System.Net.Http;
using System.Net.Sockets;
using System.Threading.Tasks;
using System.Xml.Serialization;

namespace Ralvaro.Platform.Integration.QuareLio
{
    public class QuareLioClient : IDisposable
    {
        private readonly HttpClient httpClient;
        private readonly IDictionary<string, string> productDescriptionTemplateCache;
        private bool disposedValue;

        public QuareLioClient(string baseAddress)
        {
            httpClient = new HttpClient()
            {
                BaseAddress = new Uri(baseAddress)
            };

            // Registers a delegate on the service point for the base address that picks the local
            // endpoint of outgoing connections. For IPv4 remotes it returns IPAddress.Any with
            // port 0, which leaves the local address and port to the system.
            ServicePointManager.FindServicePoint(new Uri(baseAddress)).BindIPEndPointDelegate = delegate (ServicePoint localEndPoint, IPEndPoint remoteEndPoint, int retryCount)
            {
                if (remoteEndPoint.AddressFamily == AddressFamily.InterNetworkV6)
                {
                    throw new NotImplementedException();
                }

                return new IPEndPoint(IPAddress.Any, 0);
            };

            productDescriptionTemplateCache = new Dictionary<string, string>();
        }

        public async Task<IEnumerable<uint>> GetActiveProductIdCollectionAsync()
        {
            // The address comes from a setting; an absolute one ignores BaseAddress.
            var stream = await httpClient.GetStreamAsync(Properties.Settings.Default.IntegrationQuareLioProductIdUrl);
            var serializer = new XmlSerializer(typeof(ProductIDsRoot));
            var root = (ProductIDsRoot)serializer.Deserialize(stream);
            
            if (root.produkt == null)
            {
                return new List<uint>();
            }

            return root.produkt.Select(x => x.AR_KOD).ToList();
        }

        public async Task<IEnumerable<Product>> GetProductCollectionAsync()
        {
            var serializer = new XmlSerializer(typeof(ProductsRoot));
            var result = new List<Product>();
            // Both names are relative and resolve against BaseAddress. They are fetched one after
            // another, so the first file's products come first in the result.
            var xmlList = new string[] { "lyzeaukro.xml", "ostatniaukro.xml" };

            foreach (var xml in xmlList)
            {
                var stream = await httpClient.GetStreamAsync(xml);
                var root = (ProductsRoot)serializer.Deserialize(stream);

                if (root.produkt != null)
                {
                    result.AddRange(root.produkt);
                }
            }

            return result;
        }

        /// <summary>
        /// Only non-empty templates are cached. An empty string is returned without being stored,
        /// so the next call for that name downloads it again. A cached name returns without any
        /// request.
        /// </summary>
        public async Task<string> GetProductDescriptionTemplateAsync(string name)
        {
            if (!productDescriptionTemplateCache.ContainsKey(name))
            {
                var template = await httpClient.GetStringAsync(name);

                if (!string.IsNullOrEmpty(template))
                {
                    productDescriptionTemplateCache[name] = template;
                }
                else
                {
                    return template;
                }
            }

            return productDescriptionTemplateCache[name];
        }

        /// <summary>
        /// disposedValue makes every Dispose call after the first do nothing.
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
