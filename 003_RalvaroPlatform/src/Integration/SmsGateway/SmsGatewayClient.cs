using Newtonsoft.Json;
using Ralvaro.Platform.Integration.SmsGateway.Client;
using Ralvaro.Platform.Integration.SmsGateway.Model;
using System.Collections.Generic;
using System.Linq;
using System.Net.Http;
using System.Text;

namespace Ralvaro.Platform.Integration.SmsGateway.Client
{
    /// <summary>
    /// Where and how the gateway is reached: headers sent with every call, API keys by header name
    /// (each with an optional prefix such as "Bearer") and the base path without a trailing slash.
    /// </summary>
    public class Configuration
    {
        public IDictionary<string, string> DefaultHeader { get; }
        public IDictionary<string, string> ApiKey { get; }
        public IDictionary<string, string> ApiKeyPrefix { get; }
        public string BasePath { get; }

        public Configuration(IDictionary<string, string> defaultHeader, IDictionary<string, string> apiKey, IDictionary<string, string> apiKeyPrefix, string basePath)
        {
            DefaultHeader = defaultHeader;
            ApiKey = apiKey;
            ApiKeyPrefix = apiKeyPrefix;
            BasePath = basePath;
        }
    }
}

namespace Ralvaro.Platform.Integration.SmsGateway.Model
{
    /// <summary>
    /// One text to send from a device of the gateway account.
    /// </summary>
    public class SendMessageRequest
    {
        public SendMessageRequest(string phoneNumber, string message, int? deviceId)
        {
            PhoneNumber = phoneNumber;
            Message = message;
            DeviceId = deviceId;
        }

        [JsonProperty("phone_number")]
        public string PhoneNumber { get; set; }

        [JsonProperty("message")]
        public string Message { get; set; }

        [JsonProperty("device_id")]
        public int? DeviceId { get; set; }
    }

    /// <summary>
    /// A message the gateway accepted; Id is the gateway's message id.
    /// </summary>
    public class Message
    {
        [JsonProperty("id")]
        public int? Id { get; set; }
    }
}

namespace Ralvaro.Platform.Integration.SmsGateway.Api
{
    public class MessageApi
    {
        private readonly Configuration configuration;

        public MessageApi(Configuration configuration)
        {
            this.configuration = configuration;
        }

        /// <summary>
        /// POST {base}/message/send with the requests as a JSON array; the reply lists the accepted
        /// messages. A reply other than success throws HttpRequestException.
        /// </summary>
        public List<Message> SendMessages(List<SendMessageRequest> requests)
        {
            using (var client = new HttpClient())
            {
                var request = new HttpRequestMessage(HttpMethod.Post, configuration.BasePath + "/message/send")
                {
                    Content = new StringContent(JsonConvert.SerializeObject(requests), Encoding.UTF8, "application/json")
                };
                foreach (var header in configuration.DefaultHeader.Concat(configuration.ApiKey.Select(x => new KeyValuePair<string, string>(x.Key, configuration.ApiKeyPrefix.TryGetValue(x.Key, out var prefix) ? prefix + " " + x.Value : x.Value))))
                {
                    request.Headers.TryAddWithoutValidation(header.Key, header.Value);
                }

                using (var response = client.SendAsync(request).GetAwaiter().GetResult())
                {
                    response.EnsureSuccessStatusCode();
                    return JsonConvert.DeserializeObject<List<Message>>(response.Content.ReadAsStringAsync().GetAwaiter().GetResult());
                }
            }
        }
    }
}
