// Stands in for the Ralvaro service API (008 ServiceClient; the desktop program's ServiceUrl setting).
// Sign-in: POST token, GET api/account, POST api/account/register. Accounts are kept in accounts.json of
// the data folder; every account's platform is the database of this stand-in's Db* settings.
// On that database, through the platform (003, 004), as a signed-in account: DELETE api/{entity}?ids=
// removes those rows (003 EntityRemoveHandler, as the desktop program's local path), POST api/sell runs
// 003 AutomationHandler, GET api/invoice?filter=prefix,eq,FV&filter=id,in,1,2 answers the invoices as XML.
using System;
using System.Collections.Generic;
using System.Data.Entity;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Text.RegularExpressions;
using System.Web;
using System.Xml.Linq;
using MySql.Data.Entity;
using MySql.Data.MySqlClient;
using Newtonsoft.Json;
using Ralvaro.Platform;
using Ralvaro.Platform.Database;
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
            Program.Route("DELETE", "api/(assembly|buy|customer|serviscustomer|serviscustomerbulk|servisdealer|servisdealerbulk|parcel|payment|product|sell|integration/aukro/item|integration/aukro/offer)", Delete);
            Program.Route("POST", "api/sell", (request, match) => SignedIn(request) == null ? Unauthorized() : RunAutomation());
            Program.Route("GET", "api/invoice", GetInvoices);
            DbConfiguration.SetConfiguration(new ContextConfiguration());
        }

        /// <summary>The platform's database: the one of the Db* settings, which api/account hands out.</summary>
        public static Ralvaro.Database.Setting Database =>
            new Ralvaro.Database.Setting(Program.Setting("DbHost"), Program.Setting("DbUser"), Program.Setting("DbPassword"), Program.Setting("DbDatabase"));

        /// <summary>Entity Framework's MySQL provider, as the desktop program registers it.</summary>
        class ContextConfiguration : DbConfiguration
        {
            public ContextConfiguration()
            {
                SetDefaultConnectionFactory(new MySqlConnectionFactory());
                SetProviderFactory(MySqlProviderInvariantName.ProviderName, MySqlClientFactory.Instance);
                SetProviderServices(MySqlProviderInvariantName.ProviderName, new MySqlProviderServices());
            }
        }

        /// <summary>The entity each DELETE path removes; the ids are its Id values (long for Aukro items).</summary>
        static readonly Dictionary<string, Action<EntityRemoveHandler, string[]>> removers = new Dictionary<string, Action<EntityRemoveHandler, string[]>>
        {
            { "assembly", Remover<Assembly>() }, { "buy", Remover<Buy>() }, { "customer", Remover<Platform.Database.Customer>() },
            { "serviscustomer", Remover<CustomerServis>() }, { "serviscustomerbulk", Remover<CustomerServisBulk>() },
            { "servisdealer", Remover<DealerServis>() }, { "servisdealerbulk", Remover<DealerServisBulk>() },
            { "parcel", Remover<Parcel>() }, { "payment", Remover<Payment>() }, { "product", Remover<Product>() }, { "sell", Remover<Sell>() },
            { "integration/aukro/item", Remover<IntegrationAukroItem>() }, { "integration/aukro/offer", Remover<IntegrationAukroOffer>() },
        };

        static Action<EntityRemoveHandler, string[]> Remover<TModel>() where TModel : class =>
            (handler, ids) => handler.Remove<TModel>(ids.Select(id => new object[] { Convert.ChangeType(id, typeof(TModel).GetProperty("Id").PropertyType, CultureInfo.InvariantCulture) }).ToList());

        /// <summary>Removes the rows of the repeated ids= values in one save; ids that aren't numbers answer 400.</summary>
        static Reply Delete(HttpListenerRequest request, Match match)
        {
            if (SignedIn(request) == null) return Unauthorized();
            string[] ids = request.QueryString.GetValues("ids") ?? new string[0];
            if (ids.Length == 0 || ids.Any(id => !long.TryParse(id, out _)))
                return Reply.Json(400, new { message = "The request is invalid." });
            removers[match.Groups[1].Value.ToLowerInvariant()](new EntityRemoveHandler(Database), ids);
            return Reply.Empty(200);
        }

        static Reply RunAutomation()
        {
            new AutomationHandler().Execute(Database);
            return Reply.Empty(200);
        }

        /// <summary>
        /// The invoices the filter= values select (column,eq,value or column,in,v1,v2,... on id and prefix) with
        /// their items, as XML without a declaration (the desktop program prepends its own).
        /// </summary>
        static Reply GetInvoices(HttpListenerRequest request, Match match)
        {
            if (SignedIn(request) == null) return Unauthorized();
            using (var context = new Context(Database))
            {
                IQueryable<Invoice> invoices = context.Invoice.Include(x => x.ItemCollection.Select(y => y.InvoiceItemVat));
                foreach (string filter in request.QueryString.GetValues("filter") ?? new string[0])
                {
                    string[] parts = filter.Split(',');
                    if (parts.Length < 3 || !(parts[1] == "eq" && parts.Length == 3 || parts[1] == "in"))
                        return Reply.Json(400, new { message = $"Invalid filter {filter}." });
                    var values = parts.Skip(2).ToList();
                    if (parts[0] == "prefix")
                        invoices = invoices.Where(x => values.Contains(x.IdPrefix));
                    else if (parts[0] == "id" && values.All(x => int.TryParse(x, out _)))
                    {
                        var numbers = values.Select(int.Parse).ToList();
                        invoices = invoices.Where(x => numbers.Contains(x.Id));
                    }
                    else
                        return Reply.Json(400, new { message = $"Invalid filter {filter}." });
                }
                var xml = new XElement("Invoices", invoices.OrderBy(x => x.IdPrefix).ThenBy(x => x.Id).ToList().Select(x => new XElement("Invoice",
                    new XElement("Id", x.Id), new XElement("Prefix", x.IdPrefix), new XElement("IdOrder", x.IdOrder),
                    new XElement("DateCreated", x.DateCreated), new XElement("DateTaxed", x.DateTaxed), new XElement("DateDue", x.DateDue),
                    new XElement("CurrencyCode", x.CurrencyCode), new XElement("Company", x.Company), new XElement("Name", x.Name),
                    new XElement("Surname", x.Surname), new XElement("Street", x.Street), new XElement("City", x.City), new XElement("Zip", x.Zip),
                    new XElement("CountryCode", x.CountryCode), new XElement("Ico", x.Ico), new XElement("Dic", x.Dic), new XElement("Note", x.Note),
                    new XElement("Value", x.Value),
                    new XElement("Items", x.ItemCollection.OrderBy(y => y.Sequence).Select(y => new XElement("Item",
                        new XElement("Title", y.Title), new XElement("Quantity", y.Quantity), new XElement("Price", y.Price),
                        new XElement("VatRate", y.InvoiceItemVat?.Rate)))))));
                return Reply.Text(200, "application/xml; charset=utf-8", xml.ToString());
            }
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
