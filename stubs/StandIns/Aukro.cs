// Stands in for the Aukro WebAPI SOAP service (005 serviceService; its URL setting
// Ralvaro_Platform_Integration_Aukro_cz_aukro_webapi_serviceService = http://127.0.0.1:<Port>/aukro/service.php):
// the operations the program calls, doQuerySysStatus, doLoginEnc, doCheckNewAuctionExt, doNewAuctionExt,
// doChangePriceItem, doChangeQuantityItem and doFinishItem (ending an item), document/literal over SOAP 1.1.
// Also the Aukro public REST API (003 AukroClient; the platform's IntegrationAukroPublicApiUrl setting =
// http://127.0.0.1:<Port>/aukro/api/v2): POST authenticate, GET categories/{id}/attribute-requirements (the
// required parameters of the category and their options, from the definition tables of the stand-in's
// database) and POST offers.
// aukro.json of the data folder keeps the seller accounts ("Accounts": [{"Login", "Password"}], checked against
// the Base64 SHA-256 hash doLoginEnc sends; the AukroAccounts setting's login:password pairs are added when
// missing) and the listed items; an unknown session or item, a wrong login and an invalid listing answer
// soap:Fault (REST: 401 or 400).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Security.Cryptography;
using System.Text;
using System.Text.RegularExpressions;
using System.Xml;
using Newtonsoft.Json;
using Ralvaro.Platform.Database;
using Ralvaro.Platform.Integration.Aukro;

namespace Ralvaro.StandIns
{
    /// <summary>
    /// Answers HTTP routes that Register adds through Program.Route: one SOAP endpoint and three
    /// REST routes. Handle parses the envelope, turns the request element's name into the operation
    /// name and runs Execute on the state loaded from aukro.json. The state is saved only when
    /// Execute returns; a Fault becomes a soap:Fault reply with status 500. New items from
    /// doNewAuctionExt and from POST offers both get their id by incrementing the saved LastItemId.
    /// Sessions from doLoginEnc and from authenticate share one in-memory dictionary, so a REST
    /// token is also accepted as a SOAP sessionHandle, and the reverse.
    /// </summary>
    static class Aukro
    {
        const string Ns = "https://webapi.aukro.cz/service.php";
        const string SoapNs = "http://schemas.xmlsoap.org/soap/envelope/";
        /// <summary>The version key doQuerySysStatus hands out and doLoginEnc expects back.</summary>
        const long VersionKey = 1;

        class State
        {
            public List<Account> Accounts = new List<Account>();
            public long LastItemId = 1000000000;
            public Dictionary<long, Item> Items = new Dictionary<long, Item>();
        }

        class Account
        {
            public string Login;
            public string Password;
        }

        class Item
        {
            public string Login, Title, Description;
            public int Category, Quantity, Sold;
            public float StartingPrice, BuyNowPrice;
            public DateTime Started;
            public DateTime? Finished;
        }

        class Fault : Exception
        {
            public Fault(string message) : base(message) { }
        }

        /// <summary>Session handle -> login; sessions last as long as the stand-in runs.</summary>
        static readonly Dictionary<string, string> sessions = new Dictionary<string, string>();

        static string StateFile => Path.Combine(Program.DataFolder, "aukro.json");

        public static void Register()
        {
            Program.Route("POST", "aukro/service.php", Handle);
            Program.Route("POST", "aukro/api/v2/authenticate", Authenticate);
            Program.Route("GET", "aukro/api/v2/categories/(\\d+)/attribute-requirements", (request, match) =>
            {
                if (Token(request) == null) return Reply.Json(401, new { message = "Unauthorized" });
                var requirements = Requirements(int.Parse(match.Groups[1].Value));
                return requirements == null
                    ? Reply.Json(404, new { message = $"Kategorie {match.Groups[1].Value} neexistuje." })
                    : Reply.Json(200, new { CategoryAttributeRequirementRoot = new { RequirementCollection = requirements.Select(x => new { Id = x.Key, OptionCollection = x.Value }) } });
            });
            Program.Route("POST", "aukro/api/v2/offers", CreateOffer);
        }

        /// <summary>The state with the accounts of the AukroAccounts setting (login:password;...) it lacks.</summary>
        static State Load()
        {
            State state = File.Exists(StateFile) ? JsonConvert.DeserializeObject<State>(File.ReadAllText(StateFile)) : new State();
            foreach (string account in Program.Setting("AukroAccounts").Split(new[] { ';' }, StringSplitOptions.RemoveEmptyEntries))
            {
                string[] parts = account.Split(new[] { ':' }, 2);
                if (!state.Accounts.Any(x => x.Login == parts[0]))
                    state.Accounts.Add(new Account { Login = parts[0], Password = parts[1] });
            }
            return state;
        }

        static void Save(State state) => File.WriteAllText(StateFile, JsonConvert.SerializeObject(state, Newtonsoft.Json.Formatting.Indented));

        /// <summary>The login of the Bearer token, which is a session handle.</summary>
        static string Token(HttpListenerRequest request)
        {
            string header = request.Headers["Authorization"] ?? "";
            return header.StartsWith("Bearer ") && sessions.TryGetValue(header.Substring(7), out string login) ? login : null;
        }

        static Reply Authenticate(HttpListenerRequest request, Match match)
        {
            var login = JsonConvert.DeserializeObject<PublicLoginVM>(Program.ReadBody(request));
            if (!Load().Accounts.Any(x => x.Login == login?.Username && x.Password == login.Password))
                return Reply.Json(401, new { message = "Neplatné přihlašovací jméno nebo heslo." });
            string token = Guid.NewGuid().ToString("N");
            sessions[token] = login.Username;
            return Reply.Json(200, new PublicApiAccessDto { Token = token });
        }

        /// <summary>The required parameters of a category with their options; null for an unknown category.</summary>
        static Dictionary<int, AukroAttributeOption[]> Requirements(int categoryId)
        {
            using (var context = new Context(ServiceApi.Database))
            {
                if (!context.IntegrationAukroCategory.Any(x => x.Id == categoryId)) return null;
                return context.IntegrationAukroCategoryParameter.Where(x => x.CategoryId == categoryId && x.Required).Select(x => x.ParameterId).ToList()
                    .ToDictionary(x => x, x => context.IntegrationAukroParameterOption.Where(o => o.ParameterId == x).ToList()
                        .Select(o => new AukroAttributeOption { OptionId = o.Id, Name = o.Name }).ToArray());
            }
        }

        /// <summary>Lists a buy-now offer with every required attribute set (an option of it or a value); answers its item id.</summary>
        static Reply CreateOffer(HttpListenerRequest request, Match match)
        {
            string login = Token(request);
            if (login == null) return Reply.Json(401, new { message = "Unauthorized" });
            var offer = JsonConvert.DeserializeObject<PublicApiRequestOfferDto>(Program.ReadBody(request));
            var requirements = Requirements(offer.CategoryId);
            string error =
                string.IsNullOrWhiteSpace(offer.Name) || offer.Name.Length > 50 ? "Název nabídky musí mít 1 až 50 znaků." :
                requirements == null ? $"Kategorie {offer.CategoryId} neexistuje." :
                offer.BuyNowQuantity < 1 ? "Počet kusů musí být alespoň 1." :
                offer.BuyNowPrice <= 0 ? "Cena musí být větší než nula." :
                !new[] { 3, 5, 7, 10, 30 }.Contains(offer.Duration) ? "Neplatná délka trvání." :
                requirements.Where(x => !(offer.Attributes ?? new PublicApiItemAttributeDto[0]).Any(a => a.AttributeId == x.Key &&
                    (a.AttributeOptionIds?.Count > 0 && a.AttributeOptionIds.All(o => x.Value.Any(v => v.OptionId == o)) || !string.IsNullOrEmpty(a.AttributeValues))))
                    .Select(x => $"Parametr {x.Key} není vyplněn.").FirstOrDefault();
            if (error != null) return Reply.Json(400, new { message = error });
            State state = Load();
            state.Items[++state.LastItemId] = new Item
            {
                Login = login, Title = offer.Name, Description = offer.Description, Category = offer.CategoryId,
                Quantity = offer.BuyNowQuantity, BuyNowPrice = offer.BuyNowPrice, Started = DateTime.Now,
            };
            Save(state);
            return Reply.Json(200, new PublicApiOfferDto { ItemId = state.LastItemId });
        }

        static Reply Handle(HttpListenerRequest request, Match match)
        {
            var document = new XmlDocument();
            document.LoadXml(Program.ReadBody(request));
            var names = new XmlNamespaceManager(document.NameTable);
            names.AddNamespace("soap", SoapNs);
            var body = (XmlElement)document.SelectSingleNode("/soap:Envelope/soap:Body/*", names);
            // The request element is Do<Op>Request; the answer is do<Op>Response.
            string operation = "d" + body.LocalName.Substring(1, body.LocalName.Length - "Request".Length - 1);
            State state = Load();
            try
            {
                var values = Execute(operation, body, state);
                Save(state);
                return Envelope(200, writer =>
                {
                    writer.WriteStartElement(operation + "Response", Ns);
                    foreach (var (name, value) in values)
                        writer.WriteElementString(name, Ns, Convert.ToString(value, CultureInfo.InvariantCulture));
                    writer.WriteEndElement();
                });
            }
            catch (Fault fault)
            {
                return Envelope(500, writer =>
                {
                    writer.WriteStartElement("soap", "Fault", SoapNs);
                    writer.WriteElementString("faultcode", "soap:Client");
                    writer.WriteElementString("faultstring", fault.Message);
                    writer.WriteEndElement();
                });
            }
        }

        /// <summary>Runs one operation on the state; gives the response's elements in order.</summary>
        static (string, object)[] Execute(string operation, XmlElement body, State state)
        {
            string Value(string name) => body[name, Ns]?.InnerText;
            switch (operation)
            {
                case "doQuerySysStatus":
                    return new (string, object)[] { ("info", "1.0"), ("verKey", VersionKey) };
                case "doLoginEnc":
                {
                    if (Value("localVersion") != VersionKey.ToString())
                        throw new Fault("Neplatný klíč verze.");
                    int index = state.Accounts.FindIndex(x => x.Login == Value("userLogin") && Hash(x.Password) == Value("userHashPassword"));
                    if (index < 0)
                        throw new Fault("Neplatné přihlašovací jméno nebo heslo.");
                    string session = Guid.NewGuid().ToString("N");
                    sessions[session] = state.Accounts[index].Login;
                    return new (string, object)[] { ("sessionHandlePart", session), ("userId", index + 1), ("serverTime", DateTimeOffset.UtcNow.ToUnixTimeSeconds()) };
                }
                case "doCheckNewAuctionExt":
                {
                    Login(Value("sessionHandle"));
                    Item item = Listing(body);
                    return new (string, object)[] { ("itemPrice", "0,00 Kč"), ("itemPriceDesc", Describe(item)), ("itemIsAllegroStandard", 0) };
                }
                case "doNewAuctionExt":
                {
                    string login = Login(Value("sessionHandle"));
                    Item item = Listing(body);
                    item.Login = login;
                    item.Started = DateTime.Now;
                    state.Items[++state.LastItemId] = item;
                    return new (string, object)[] { ("itemId", state.LastItemId), ("itemInfo", Describe(item)), ("itemIsAllegroStandard", 0) };
                }
                case "doChangePriceItem":
                {
                    Item item = Find(state, Value("sessionHandle"), Value("itemId"));
                    foreach (var (name, set) in new (string, Action<float>)[] { ("newStartingPrice", x => item.StartingPrice = x), ("newBuyNowPrice", x => item.BuyNowPrice = x) })
                    {
                        if (Value(name) == null) continue;
                        float price = float.Parse(Value(name), CultureInfo.InvariantCulture);
                        if (price <= 0) throw new Fault("Cena musí být větší než nula.");
                        set(price);
                    }
                    return new (string, object)[] { ("itemInfo", Describe(item)), ("itemId", Value("itemId")) };
                }
                case "doChangeQuantityItem":
                {
                    Item item = Find(state, Value("sessionHandle"), Value("itemId"));
                    int quantity = int.Parse(Value("newItemQuantity"));
                    if (quantity < 1) throw new Fault("Počet kusů musí být alespoň 1.");
                    item.Quantity = quantity;
                    return new (string, object)[] { ("itemInfo", Describe(item)), ("itemId", Value("itemId")), ("itemQuantityLeft", item.Quantity), ("itemQuantitySold", item.Sold) };
                }
                case "doFinishItem":
                    Find(state, Value("sessionHandle"), Value("finishItemId")).Finished = DateTime.Now;
                    return new (string, object)[] { ("finishValue", 1) };
                default:
                    throw new Fault($"Operace {operation} není podporována.");
            }
        }

        static string Login(string session) =>
            session != null && sessions.TryGetValue(session, out string login) ? login : throw new Fault("Neplatná nebo vypršená relace.");

        /// <summary>A running item of the session's account.</summary>
        static Item Find(State state, string session, string itemId)
        {
            string login = Login(session);
            return state.Items.TryGetValue(long.Parse(itemId), out Item item) && item.Login == login && item.Finished == null
                ? item
                : throw new Fault($"Nabídka {itemId} neexistuje nebo již skončila.");
        }

        /// <summary>The listing that the form fields describe (ids as in 005 SellFormField), checked as the service would.</summary>
        static Item Listing(XmlElement body)
        {
            var fields = new Dictionary<int, XmlElement>();
            foreach (XmlElement field in body["fields", Ns]?.ChildNodes.OfType<XmlElement>() ?? Enumerable.Empty<XmlElement>())
                fields[int.Parse(field["fid", Ns].InnerText)] = field;
            string Text(int fid) => fields.TryGetValue(fid, out XmlElement field) ? field["fvalueString", Ns]?.InnerText : null;
            float Number(int fid)
            {
                if (!fields.TryGetValue(fid, out XmlElement field)) return 0;
                foreach (string name in new[] { "fvalueFloat", "fvalueInt", "fvalueString" })
                    if (float.TryParse(field[name, Ns]?.InnerText, NumberStyles.Float, CultureInfo.InvariantCulture, out float value) && value != 0)
                        return value;
                return 0;
            }
            var item = new Item
            {
                Title = Text(1),
                Category = (int)Number(2),
                Quantity = (int)Number(5),
                StartingPrice = Number(6),
                BuyNowPrice = Number(8),
                Description = Text(24),
            };
            if (string.IsNullOrWhiteSpace(item.Title) || item.Title.Length > 50)
                throw new Fault("Název nabídky musí mít 1 až 50 znaků.");
            if (item.Category <= 0)
                throw new Fault("Kategorie není zadána.");
            if (item.Quantity < 1)
                throw new Fault("Počet kusů musí být alespoň 1.");
            if (item.StartingPrice <= 0 && item.BuyNowPrice <= 0)
                throw new Fault("Cena musí být větší než nula.");
            return item;
        }

        static string Describe(Item item) =>
            string.Format(CultureInfo.GetCultureInfo("cs-CZ"), "{0}: {1:0.00} Kč, {2} ks", item.Title, item.BuyNowPrice > 0 ? item.BuyNowPrice : item.StartingPrice, item.Quantity);

        static string Hash(string password)
        {
            using (var sha256 = SHA256.Create())
                return Convert.ToBase64String(sha256.ComputeHash(Encoding.UTF8.GetBytes(password ?? "")));
        }

        static Reply Envelope(int status, Action<XmlWriter> writeBody)
        {
            var stream = new MemoryStream();
            using (var writer = XmlWriter.Create(stream, new XmlWriterSettings { Encoding = new UTF8Encoding(false) }))
            {
                writer.WriteStartElement("soap", "Envelope", SoapNs);
                writer.WriteStartElement("Body", SoapNs);
                writeBody(writer);
                writer.WriteEndElement();
                writer.WriteEndElement();
            }
            return new Reply { Status = status, ContentType = "text/xml; charset=utf-8", Body = stream.ToArray() };
        }
    }
}
