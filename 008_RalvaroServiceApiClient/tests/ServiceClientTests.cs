using System;
using System.Collections.Generic;
using System.Threading.Tasks;
using Ralvaro.Service.Api.Client;
using Ralvaro.Service.Api.Model;
using Ralvaro.Tests;
using Xunit;

public class ServiceClientTests
{
    const string AccountJson = "{\"Host\":\"127.0.0.1\",\"Database\":\"ralvaro_platform\",\"User\":\"u\",\"Password\":\"p\"}";

    [Fact]
    public async Task SignsInWithPasswordGrantAndGetsAccountWithTheToken()
    {
        using (var server = new LoopbackServer((line, body, request) =>
            line == "POST /token" && body == "userName=a%40b.cz&password=secret&grant_type=password" ? (200, "{\"access_token\":\"T1\"}")
            : line == "GET /api/account" && request.Headers["Authorization"] == "Bearer T1" ? (200, AccountJson)
            : (401, "")))
        using (var client = new ServiceClient(server.Url))
        {
            Assert.False(await client.AuthenticateAsync("a@b.cz", "wrong"));
            await Assert.ThrowsAsync<ApplicationException>(() => client.GetPlatformAsync());

            Assert.True(await client.AuthenticateAsync("a@b.cz", "secret"));
            var account = await client.GetPlatformAsync();
            Assert.Equal("127.0.0.1 ralvaro_platform u p", $"{account.Host} {account.Database} {account.User} {account.Password}");
        }
    }

    [Fact]
    public async Task RegisterMapsErrorReplies()
    {
        var reply = (Status: 200, Body: AccountJson);
        using (var server = new LoopbackServer((line, body, request) => line == "POST /api/account/register" ? reply : (404, "")))
        using (var client = new ServiceClient(server.Url))
        {
            var request = new AccountRegisterRequest("Firma", "a@b.cz", "secret", "123");
            Assert.Equal("ralvaro_platform", (await client.RegisterAccount(request)).Database);

            reply = (400, "{\"message\":\"Name a@b.cz is already taken.\"}");
            Assert.Equal("Name a@b.cz is already taken.", (await Assert.ThrowsAsync<InvalidRequestException>(() => client.RegisterAccount(request))).Message);

            reply = (500, "{\"exceptionMessage\":\"boom\",\"exceptionType\":\"System.InvalidOperationException\",\"stackTrace\":\"at X\"}");
            var error = await Assert.ThrowsAsync<InternalServerException>(() => client.RegisterAccount(request));
            Assert.Equal("boom " + typeof(InvalidOperationException) + " at X", $"{error.Message} {error.Type} {error.StackTrace}");

            reply = (401, "");
            await Assert.ThrowsAsync<NotImplementedException>(() => client.RegisterAccount(request));
        }
    }

    [Fact]
    public async Task DeletesByIdsAndTriggersSellUpdate()
    {
        var lines = new List<string>();
        using (var server = new LoopbackServer((line, body, request) => { lines.Add(line); return (200, ""); }))
        using (var client = new ServiceClient(server.Url))
        {
            client.DeleteProductCollection(new[] { 3, 7 });
            client.DeleteServisCustomerBulkCollection(new[] { 1 });
            client.DeleteIntegrationAukroItemCollection(new[] { 12345678901L });
            await client.UpdateSellAsync();
            Assert.Equal(new[] { "DELETE /api/product?ids=3&ids=7", "DELETE /api/serviscustomerbulk?ids=1", "DELETE /api/integration/aukro/item?ids=12345678901", "POST /api/sell" }, lines);
        }
    }
}
