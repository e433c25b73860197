// Stands in for the Ralvaro service API (008 ServiceClient; the desktop program's ServiceUrl setting).
// Sign-in: POST token, GET api/account, POST api/account/register. Accounts are kept in accounts.json of
// the data folder; every account's platform is the database of this stand-in's Db* settings.
// The routes that work on the platform's database (DELETE api/{entity}?ids=, POST api/sell, GET api/invoice)
// need the platform (003, 004) and answer 501 until they are written here: see NeedsPlatform.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Text.RegularExpressions;
using System.Web;
using Newtonsoft.Json;
using Ralvaro.Service.Api.Model;

namespace Ralvaro.StandIns
{
    static class ServiceApi
    {
        /// <summary>Access token -> e-mail of the signed-in account; tokens last as long as the stand-in runs.</summary>
        static readonly Dictionary<string, string> tokens = new Dictionary<string, string>();

        static string AccountsFile => Path.Combine(Program.DataFolder, "accounts.json");

        public static void Register()
        {
            Program.Route("POST", "token", Token);
            Program.Route("GET", "api/account", (request, match) => SignedIn(request) == null ? Unauthorized() : Reply.Json(200, Platform()));
            Program.Route("POST", "api/account/register", RegisterAccount);
            Program.Route("DELETE", "api/(assembly|buy|customer|serviscustomer|serviscustomerbulk|servisdealer|servisdealerbulk|parcel|payment|product|sell|integration/aukro/item|integration/aukro/offer)", NeedsPlatform);
            Program.Route("POST", "api/sell", NeedsPlatform);
            Program.Route("GET", "api/invoice", NeedsPlatform);
        }

        /// <summary>OAuth password grant: an all-string map (the client reads Dictionary&lt;string, string&gt;), or 400 invalid_grant.</summary>
        static Reply Token(HttpListenerRequest request, Match match)
        {
            var form = HttpUtility.ParseQueryString(Program.ReadBody(request));
            if (form["grant_type"] != "password")
                return Reply.Json(400, new { error = "unsupported_grant_type" });
            var account = Accounts().FirstOrDefault(x => string.Equals(x.Email, form["userName"], StringComparison.OrdinalIgnoreCase) && x.Password == form["password"]);
            if (account == null)
                return Reply.Json(400, new { error = "invalid_grant", error_description = "The user name or password is incorrect." });
            string token = Guid.NewGuid().ToString("N");
            tokens[token] = account.Email;
            return Reply.Json(200, new Dictionary<string, string>
            {
                { "access_token", token }, { "token_type", "bearer" }, { "expires_in", "86399" }, { "userName", account.Email },
            });
        }

        /// <summary>A taken name gives the 400 message the sign-in form matches (^Name .* is already taken\.$).</summary>
        static Reply RegisterAccount(HttpListenerRequest request, Match match)
        {
            var registration = JsonConvert.DeserializeObject<AccountRegisterRequest>(Program.ReadBody(request));
            if (string.IsNullOrWhiteSpace(registration?.Email) || string.IsNullOrEmpty(registration.Password))
                return Reply.Json(400, new { message = "The request is invalid." });
            var accounts = Accounts();
            if (accounts.Any(x => string.Equals(x.Email, registration.Email, StringComparison.OrdinalIgnoreCase)))
                return Reply.Json(400, new { message = $"Name {registration.Email} is already taken." });
            accounts.Add(registration);
            File.WriteAllText(AccountsFile, JsonConvert.SerializeObject(accounts, Formatting.Indented));
            return Reply.Json(200, Platform());
        }

        /// <summary>
        /// The place of the routes that need the platform, once 003 and 004 build (reference them from
        /// StandIns.csproj): DELETE api/{entity}?ids= removes those rows through Ralvaro.Platform.Database.Context
        /// (match.Groups[1] names the entity), POST api/sell runs AutomationHandler on the database, GET api/invoice
        /// answers the invoices that its filter= values select as XML.
        /// </summary>
        static Reply NeedsPlatform(HttpListenerRequest request, Match match) =>
            SignedIn(request) == null ? Unauthorized() : Reply.Json(501, new { message = "This stand-in route needs the platform (003), which is not built yet." });

        static Account Platform() => new Account
        {
            Host = Program.Setting("DbHost"),
            Database = Program.Setting("DbDatabase"),
            User = Program.Setting("DbUser"),
            Password = Program.Setting("DbPassword"),
        };

        /// <summary>The e-mail of the Bearer token's account, or null.</summary>
        static string SignedIn(HttpListenerRequest request)
        {
            string header = request.Headers["Authorization"] ?? "";
            return header.StartsWith("Bearer ") && tokens.TryGetValue(header.Substring(7), out string email) ? email : null;
        }

        static Reply Unauthorized() => Reply.Json(401, new { message = "Authorization has been denied for this request." });

        static List<AccountRegisterRequest> Accounts() =>
            File.Exists(AccountsFile) ? JsonConvert.DeserializeObject<List<AccountRegisterRequest>>(File.ReadAllText(AccountsFile)) : new List<AccountRegisterRequest>();
    }
}
