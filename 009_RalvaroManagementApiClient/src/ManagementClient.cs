/*
 * Calls a management web API through one HttpClient bound to a base URL: two GETs send version
 * numbers as query-string values and deserialize the reply, and a POST sends a log entry as JSON.
 */
using System;
using System.Net.Http;
using System.Threading.Tasks;

using Ralvaro.Management.Api.Model;

namespace Ralvaro.Management.Api.Client
{
    public class ManagementClient : IDisposable
    {
        readonly HttpClient _client;

        public ManagementClient(string url)
        {
            _client = new HttpClient
            {
                BaseAddress = new Uri(url)
            };
        }

        public async Task<Release> GetReleaseAsync(Model.Version currentVersion)
        {
            // Only Major and Minor are sent; for example, version 2.5 requests
            // api/release?Major=2&Minor=5.
            var response = await _client.GetAsync($"api/release?Major={currentVersion.Major}&Minor={currentVersion.Minor}");

            // Any non-success status gives null rather than an exception, so callers must check
            // for null.
            return response.IsSuccessStatusCode ? await response.Content.ReadAsAsync<Model.Release>() : null;
        }

        public async Task<InstallerRelease> GetInstallerAsync(SemanticVersion currentVersion)
        {
            var response = await _client.GetAsync($"api/installer?Major={currentVersion.Major}&Minor={currentVersion.Minor}&Patch={currentVersion.Patch}");

            return response.IsSuccessStatusCode ? await response.Content.ReadAsAsync<InstallerRelease>() : null;
        }

        public async Task PostLogAsync(Log log)
        {
            // The response is not inspected, so a failed status does not reach the caller.
            await _client.PostAsJsonAsync("api/log", log);
        }

        #region IDisposable Support
        private bool disposedValue = false;
        protected virtual void Dispose(bool disposing)
        {
            // After the first call, later Dispose calls do nothing.
            if (!disposedValue)
            {
                if (disposing)
                {
                    _client.Dispose();
                }

                disposedValue = true;
            }
        }

        public void Dispose()
        {
            Dispose(true);
        }
        #endregion
    }
}
