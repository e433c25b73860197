using System.Threading.Tasks;
using Ralvaro.Management.Api.Client;
using Ralvaro.Management.Api.Model;
using Ralvaro.Tests;
using Xunit;

public class ManagementClientTests
{
    [Fact]
    public async Task GetsReleaseAndInstallerForTheCurrentVersionOrNullWhenThereIsNone()
    {
        using (var server = new LoopbackServer((line, body, request) =>
            line == "GET /api/release?Major=1&Minor=5" ? (200, "{\"Version\":{\"Major\":1,\"Minor\":6},\"Date\":\"2024-03-01T00:00:00\",\"URI\":\"http://127.0.0.1/r.zip\"}")
            : line == "GET /api/installer?Major=2&Minor=0&Patch=3" ? (200, "{\"Version\":{\"Major\":2,\"Minor\":1,\"Patch\":0},\"URI\":\"http://127.0.0.1/i.zip\"}")
            : (404, "")))
        using (var client = new ManagementClient(server.Url))
        {
            var release = await client.GetReleaseAsync(new Version(1, 5));
            Assert.Equal("1.06", release.Version.ToString());
            Assert.Equal("http://127.0.0.1/r.zip", release.URI.ToString());
            Assert.Null(await client.GetReleaseAsync(new Version(1, 6)));

            var installer = await client.GetInstallerAsync(new SemanticVersion { Major = 2, Patch = 3 });
            Assert.Equal(1, installer.Version.Minor);
            Assert.Null(await client.GetInstallerAsync(new SemanticVersion { Major = 2, Minor = 1 }));
        }
    }

    [Fact]
    public async Task PostsInstallationLog()
    {
        string posted = null;
        using (var server = new LoopbackServer((line, body, request) => { posted = line + " " + body; return (204, ""); }))
        using (var client = new ManagementClient(server.Url))
        {
            await client.PostLogAsync(new Log { IdInstallation = "A1", Version = "1.06" });
            Assert.Equal("POST /api/log {\"IdInstallation\":\"A1\",\"Version\":\"1.06\"}", posted);
        }
    }
}
