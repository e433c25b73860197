// Stand-in host for the outside HTTP servers the program calls: the Ralvaro service API (ServiceApi.cs),
// the management/update API (ManagementApi.cs), the Loggify event sink (EventSink.cs), the Czech Post
// B2B service (CzechPost.cs), the Aukro WebAPI SOAP and REST services (Aukro.cs), the SMS gateway
// (SmsGateway.cs), the e-shop (PrestaShop.cs) and the supplier feeds (Feeds.cs). One HttpListener on
// 127.0.0.1 serves them all, as their paths don't collide.
// Settings: App.config appSettings, each overridable on the command line as key=value.
using System;
using System.Collections.Generic;
using System.Configuration;
using System.IO;
using System.Net;
using System.Text;
using System.Text.RegularExpressions;
using Newtonsoft.Json;

namespace Ralvaro.StandIns
{
    /// <summary>One answer; its bytes are sent with ContentLength64 set, as Mono's clients fail on chunked replies.</summary>
    class Reply
    {
        public int Status;
        public string ContentType;
        public byte[] Body = new byte[0];

        public static Reply Empty(int status) => new Reply { Status = status };

        public static Reply Json(int status, object value) => Text(status, "application/json; charset=utf-8", JsonConvert.SerializeObject(value));

        public static Reply Text(int status, string contentType, string body) =>
            new Reply { Status = status, ContentType = contentType, Body = new UTF8Encoding(false).GetBytes(body) };
    }

    static class Program
    {
        static readonly List<(string Method, Regex Path, Func<HttpListenerRequest, Match, Reply> Handle)> routes =
            new List<(string, Regex, Func<HttpListenerRequest, Match, Reply>)>();

        public static string DataFolder { get; private set; }

        static readonly Dictionary<string, string> arguments = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);

        public static string Setting(string key) => arguments.TryGetValue(key, out string value) ? value : ConfigurationManager.AppSettings[key] ?? "";

        /// <summary>Adds a route; path is a regular expression over the path without its leading slash.</summary>
        public static void Route(string method, string path, Func<HttpListenerRequest, Match, Reply> handle) =>
            routes.Add((method, new Regex("^" + path + "$", RegexOptions.IgnoreCase), handle));

        public static string ReadBody(HttpListenerRequest request)
        {
            using (var reader = new StreamReader(request.InputStream, request.ContentEncoding ?? Encoding.UTF8))
                return reader.ReadToEnd();
        }

        static void Main(string[] args)
        {
            foreach (string arg in args)
            {
                int i = arg.IndexOf('=');
                if (i > 0) arguments[arg.Substring(0, i)] = arg.Substring(i + 1);
            }
            DataFolder = Setting("DataFolder") != "" ? Setting("DataFolder") : Path.Combine(Path.GetTempPath(), "ralvaro-stubs");
            Directory.CreateDirectory(DataFolder);

            ServiceApi.Register();
            ManagementApi.Register();
            EventSink.Register();
            CzechPost.Register();
            Aukro.Register();
            SmsGateway.Register();
            PrestaShop.Register();
            Feeds.Register();

            var listener = new HttpListener();
            listener.Prefixes.Add($"http://127.0.0.1:{Setting("Port")}/");
            listener.Start();
            Console.WriteLine($"Stand-ins listening on http://127.0.0.1:{Setting("Port")}/, data in {DataFolder}");
            // One request at a time keeps the state files consistent.
            while (true)
            {
                HttpListenerContext context = listener.GetContext();
                Reply reply;
                try { reply = Dispatch(context.Request); }
                catch (Exception e)
                {
                    Console.Error.WriteLine(e);
                    // The shape of an ASP.NET Web API error, which the service API client rebuilds.
                    reply = Reply.Json(500, new { message = "An error has occurred.", exceptionMessage = e.Message, exceptionType = e.GetType().FullName, stackTrace = e.StackTrace });
                }
                Console.WriteLine($"{context.Request.HttpMethod} {context.Request.Url.PathAndQuery} -> {reply.Status}");
                try
                {
                    context.Response.StatusCode = reply.Status;
                    if (reply.ContentType != null) context.Response.ContentType = reply.ContentType;
                    context.Response.ContentLength64 = reply.Body.Length;
                    context.Response.OutputStream.Write(reply.Body, 0, reply.Body.Length);
                    context.Response.Close();
                }
                catch (Exception e) { Console.Error.WriteLine(e.Message); }
            }
        }

        static Reply Dispatch(HttpListenerRequest request)
        {
            string path = request.Url.AbsolutePath.TrimStart('/');
            foreach (var route in routes)
            {
                Match match = route.Path.Match(path);
                if (match.Success && route.Method == request.HttpMethod)
                    return route.Handle(request, match);
            }
            return Reply.Json(404, new { message = $"No HTTP resource was found that matches the request URI '{request.Url}'." });
        }
    }
}
