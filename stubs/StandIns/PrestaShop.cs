// Stands in for the e-shop: the CRUD-over-tables database API of 003 PrestaShopCrudApiClient and the product
// script of 015 PrestaShopClient, both under the base address http://127.0.0.1:<Port>/shop/ (the shop's
// address is data: the client's constructor argument). Tables are kept in shop.json of the data folder; a
// table's key column is id_<name without its prefix> (id_order for orders).
// GET {table}?filter=column,eq,value (repeatable) -> {"records": [...]}; POST {table} (a JSON row) -> the new
// id, bare; PUT {table}/{id} (JSON columns) -> 1, unknown row 404; GET webservice/product.php?ws_key=&
// product_id=&active=0|1 sets the active column of the ps_product row (no key: 401, unknown product: 404).
using System.Collections.Generic;
using System.IO;
using System.Linq;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace Ralvaro.StandIns
{
    static class PrestaShop
    {
        static string StateFile => Path.Combine(Program.DataFolder, "shop.json");

        public static void Register()
        {
            Program.Route("GET", "shop/webservice/product\\.php", (request, match) =>
            {
                if (string.IsNullOrEmpty(request.QueryString["ws_key"]))
                    return Reply.Json(401, new { message = "No webservice key." });
                var tables = Load();
                JObject product = Row(tables, "ps_product", request.QueryString["product_id"]);
                if (product == null)
                    return Reply.Json(404, new { message = $"Product {request.QueryString["product_id"]} not found." });
                product["active"] = request.QueryString["active"] == "1" ? 1 : 0;
                Save(tables);
                return Reply.Text(200, "text/plain", "OK");
            });
            Program.Route("GET", "shop/(\\w+)", (request, match) =>
            {
                IEnumerable<JObject> records = Load().TryGetValue(match.Groups[1].Value, out var rows) ? rows : new List<JObject>();
                foreach (string filter in request.QueryString.GetValues("filter") ?? new string[0])
                {
                    string[] parts = filter.Split(new[] { ',' }, 3);
                    if (parts.Length != 3 || parts[1] != "eq")
                        return Reply.Json(400, new { message = $"Invalid filter {filter}." });
                    records = records.Where(x => (string)x[parts[0]] == parts[2]).ToList();
                }
                return Reply.Json(200, new { records });
            });
            Program.Route("POST", "shop/(\\w+)", (request, match) =>
            {
                var tables = Load();
                string table = match.Groups[1].Value;
                if (!tables.ContainsKey(table)) tables[table] = new List<JObject>();
                int id = tables[table].Select(x => (int?)x[Key(table)] ?? 0).DefaultIfEmpty().Max() + 1;
                JObject row = JObject.Parse(Program.ReadBody(request));
                row[Key(table)] = id;
                tables[table].Add(row);
                Save(tables);
                return Reply.Text(200, "application/json", id.ToString());
            });
            Program.Route("PUT", "shop/(\\w+)/(\\d+)", (request, match) =>
            {
                var tables = Load();
                JObject row = Row(tables, match.Groups[1].Value, match.Groups[2].Value);
                if (row == null)
                    return Reply.Json(404, new { message = "Record not found." });
                foreach (var column in JObject.Parse(Program.ReadBody(request)).Properties())
                    if (column.Name != Key(match.Groups[1].Value)) row[column.Name] = column.Value;
                Save(tables);
                return Reply.Text(200, "application/json", "1");
            });
        }

        static string Key(string table)
        {
            string name = table.Substring(table.IndexOf('_') + 1);
            return "id_" + (name == "orders" ? "order" : name);
        }

        static JObject Row(Dictionary<string, List<JObject>> tables, string table, string id) =>
            tables.TryGetValue(table, out var rows) ? rows.FirstOrDefault(x => (string)x[Key(table)] == id) : null;

        static Dictionary<string, List<JObject>> Load() =>
            File.Exists(StateFile) ? JsonConvert.DeserializeObject<Dictionary<string, List<JObject>>>(File.ReadAllText(StateFile)) : new Dictionary<string, List<JObject>>();

        static void Save(Dictionary<string, List<JObject>> tables) => File.WriteAllText(StateFile, JsonConvert.SerializeObject(tables, Formatting.Indented));
    }
}
