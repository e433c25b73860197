// Stands in for the management (update) API (009 ManagementClient): GET api/release, GET api/installer,
// POST api/log, and GET files/releases/... for the archives a release points at. The releases are the
// zips of the ReleaseFolder setting: app/<Major>.<Minor>.zip (application archives that 007 RalvaroAppUpdate
// installs) and installer/<Major>.<Minor>.<Patch>.zip; the install logs go to install-log.jsonl.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Text.RegularExpressions;
using Newtonsoft.Json;
using Ralvaro.Management.Api.Model;

namespace Ralvaro.StandIns
{
    static class ManagementApi
    {
        static string ReleaseFolder => Program.Setting("ReleaseFolder") != "" ? Program.Setting("ReleaseFolder") : Path.Combine(Program.DataFolder, "releases");

        public static void Register()
        {
            Program.Route("GET", "api/release", (request, match) => Newest(request, "app", 2, release => new Release
            {
                Version = new Management.Api.Model.Version((short)release.Version[0], (byte)release.Version[1]),
                Date = release.Date,
                URI = release.Uri,
            }));
            Program.Route("GET", "api/installer", (request, match) => Newest(request, "installer", 3, release => new InstallerRelease
            {
                Version = new SemanticVersion { Major = release.Version[0], Minor = release.Version[1], Patch = release.Version[2] },
                Date = release.Date,
                URI = release.Uri,
            }));
            Program.Route("POST", "api/log", PostLog);
            Program.Route("GET", "files/releases/(app|installer)/([^/]+\\.zip)", GetArchive);
        }

        /// <summary>
        /// The newest archive of the kind above the version in the query (Major, Minor, Patch); none: 404,
        /// which the client reads as nothing to install.
        /// </summary>
        static Reply Newest(HttpListenerRequest request, string kind, int parts, Func<(int[] Version, DateTime Date, Uri Uri), object> describe)
        {
            int[] current = new[] { "Major", "Minor", "Patch" }.Take(parts).Select(x => int.Parse(request.QueryString[x])).ToArray();
            string folder = Path.Combine(ReleaseFolder, kind);
            var newest = (Directory.Exists(folder) ? Directory.GetFiles(folder, "*.zip") : new string[0])
                .Select(file => (File: file, Version: Path.GetFileNameWithoutExtension(file).Split('.')))
                .Where(x => x.Version.Length == parts && x.Version.All(part => part.All(char.IsDigit) && part != ""))
                .Select(x => (x.File, Version: x.Version.Select(int.Parse).ToArray()))
                .Where(x => Compare(x.Version, current) > 0)
                .OrderByDescending(x => x.Version, Comparer<int[]>.Create(Compare))
                .FirstOrDefault();
            if (newest.File == null)
                return Reply.Json(404, new { message = "No newer release." });
            var uri = new Uri(request.Url, $"/files/releases/{kind}/{Path.GetFileName(newest.File)}");
            return Reply.Json(200, describe((newest.Version, File.GetLastWriteTime(newest.File), uri)));
        }

        static int Compare(int[] a, int[] b) => a.Zip(b, (x, y) => x.CompareTo(y)).FirstOrDefault(x => x != 0);

        static Reply PostLog(HttpListenerRequest request, Match match)
        {
            var log = JsonConvert.DeserializeObject<Log>(Program.ReadBody(request));
            File.AppendAllText(Path.Combine(Program.DataFolder, "install-log.jsonl"), JsonConvert.SerializeObject(new { Date = DateTime.Now, log.IdInstallation, log.Version }) + "\n");
            return Reply.Empty(204);
        }

        static Reply GetArchive(HttpListenerRequest request, Match match)
        {
            string file = Path.Combine(ReleaseFolder, match.Groups[1].Value, match.Groups[2].Value);
            return File.Exists(file)
                ? new Reply { Status = 200, ContentType = "application/zip", Body = File.ReadAllBytes(file) }
                : Reply.Json(404, new { message = "No such archive." });
        }
    }
}
