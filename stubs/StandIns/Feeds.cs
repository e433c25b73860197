// Stands in for the supplier feeds (003 QuareLioClient, TectakeClient, HeurekaCartClient; their URLs are
// arguments and, for QuareLio's product ids, the platform's IntegrationQuareLioProductIdUrl setting):
// GET feeds/{name} answers the file of that name in the FeedFolder setting (default: the feeds folder beside
// StandIns.exe, copied from stubs/StandIns/feeds), e.g. aukroprodukty.xml, lyzeaukro.xml, ostatniaukro.xml,
// tectake.xml, heureka.xml; a missing file: 404.
using System;
using System.IO;

namespace Ralvaro.StandIns
{
    static class Feeds
    {
        public static void Register() =>
            Program.Route("GET", "feeds/([^/]+)", (request, match) =>
            {
                string folder = Program.Setting("FeedFolder") != "" ? Program.Setting("FeedFolder") : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "feeds");
                string file = Path.Combine(folder, match.Groups[1].Value);
                if (!File.Exists(file))
                    return Reply.Json(404, new { message = $"No feed {match.Groups[1].Value}." });
                string type = Path.GetExtension(file) == ".xml" ? "application/xml" : "text/html; charset=utf-8";
                return new Reply { Status = 200, ContentType = type, Body = File.ReadAllBytes(file) };
            });
    }
}
