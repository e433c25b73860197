using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading.Tasks;

namespace Ralvaro.Tests
{
    /// <summary>
    /// An HttpListener on a free loopback port; each request gets the status and JSON body that
    /// reply gives for ("METHOD /path?query", request body, request). Mono's client fails on
    /// chunked replies, so ContentLength64 is set.
    /// </summary>
    sealed class LoopbackServer : IDisposable
    {
        readonly HttpListener listener = new HttpListener();

        public string Url { get; }

        public LoopbackServer(Func<string, string, HttpListenerRequest, (int Status, string Body)> reply)
        {
            var probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            Url = $"http://127.0.0.1:{((IPEndPoint)probe.LocalEndpoint).Port}/";
            probe.Stop();
            listener.Prefixes.Add(Url);
            listener.Start();
            Task.Run(async () =>
            {
                while (true)
                {
                    var context = await listener.GetContextAsync();
                    var request = context.Request;
                    var (status, text) = reply(request.HttpMethod + " " + request.Url.PathAndQuery, new StreamReader(request.InputStream).ReadToEnd(), request);
                    var bytes = Encoding.UTF8.GetBytes(text);
                    context.Response.StatusCode = status;
                    context.Response.ContentType = "application/json";
                    context.Response.ContentLength64 = bytes.Length;
                    context.Response.OutputStream.Write(bytes, 0, bytes.Length);
                    context.Response.Close();
                }
            });
        }

        public void Dispose() => listener.Close();
    }
}
