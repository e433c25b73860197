// Stands in for the SMS gateway (003 Messaging/SmsHandler through SmsGateway MessageApi; the platform's
// IntegrationSmsGatewayUrl setting = http://127.0.0.1:<Port>/sms): POST message/send with the API key in the
// Authorization header and a JSON array of {phone_number, message, device_id}; each message is appended to
// sms.jsonl of the data folder with the id it is given (its line number), and the reply lists the messages
// with their ids. No key: 401; a message without number or text: 400.
using System.IO;
using System.Linq;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace Ralvaro.StandIns
{
    static class SmsGateway
    {
        public static void Register() =>
            Program.Route("POST", "sms/message/send", (request, match) =>
            {
                if (string.IsNullOrEmpty(request.Headers["Authorization"]))
                    return Reply.Json(401, new { message = "Unauthorized" });
                var messages = JArray.Parse(Program.ReadBody(request)).Cast<JObject>().ToList();
                if (messages.Any(x => string.IsNullOrEmpty((string)x["phone_number"]) || string.IsNullOrEmpty((string)x["message"])))
                    return Reply.Json(400, new { message = "phone_number and message are required." });
                string file = Path.Combine(Program.DataFolder, "sms.jsonl");
                int id = File.Exists(file) ? File.ReadLines(file).Count() : 0;
                foreach (var message in messages)
                {
                    message["id"] = ++id;
                    message["status"] = "pending";
                    File.AppendAllText(file, message.ToString(Formatting.None) + "\n");
                }
                return Reply.Json(200, messages);
            });
    }
}
