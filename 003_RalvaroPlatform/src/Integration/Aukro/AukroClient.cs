/*
 * Calls the Aukro public API over JSON: each public method names an HTTP method and a path below
 * BaseUrl and passes them with an optional body to SendAsync. SendAsync serializes the body, sends
 * the request, checks the status and deserializes the reply into the requested DTO. The classes
 * after the client are those request and reply shapes, matched to the JSON by property name.
 * AuthenticateAsync only returns the token; later calls carry whatever headers the HttpClient has.
 */
using Newtonsoft.Json;
using System.Collections.Generic;
using System.Net.Http;
using System.Text;
using System.Threading.Tasks;

namespace Ralvaro.Platform.Integration.Aukro
{
    /// <summary>
    /// Client of the Aukro public REST API (JSON). Headers such as the API key and the bearer token
    /// are the given HttpClient's; BaseUrl is the API root without a trailing slash.
    /// </summary>
    public class AukroClient
    {
        private readonly HttpClient httpClient;

        public string BaseUrl { get; set; }

        public AukroClient(HttpClient httpClient)
        {
            this.httpClient = httpClient;
        }

        public Task<PublicApiAccessDto> AuthenticateAsync(PublicLoginVM login)
        {
            // The login body goes out as JSON with Username and Password keys.
            return SendAsync<PublicApiAccessDto>(HttpMethod.Post, "authenticate", login);
        }

        public Task<PublicApiAttributeRequirementsDto> GetAttributeRequirementsAsync(int categoryId)
        {
            // The category id goes into the path as its number text, and this GET sends no body.
            return SendAsync<PublicApiAttributeRequirementsDto>(HttpMethod.Get, $"categories/{categoryId}/attribute-requirements", null);
        }

        public Task<PublicApiOfferDto> CreateNewOfferAsync(PublicApiRequestOfferDto offer)
        {
            return SendAsync<PublicApiOfferDto>(HttpMethod.Post, "offers", offer);
        }

        /// <summary>
        /// A reply other than success throws HttpRequestException.
        /// </summary>
        private async Task<TResult> SendAsync<TResult>(HttpMethod method, string path, object body)
        {
            // A BaseUrl ending in "/v1" and the path "offers" give ".../v1/offers"; a BaseUrl with
            // a trailing slash would give a double slash.
            var request = new HttpRequestMessage(method, BaseUrl + "/" + path);
            if (body != null)
            {
                request.Content = new StringContent(JsonConvert.SerializeObject(body), Encoding.UTF8, "application/json");
            }

            using (var response = await httpClient.SendAsync(request))
            {
                // The status is checked before the body is read, so an error reply is never
                // deserialized into TResult.
                response.EnsureSuccessStatusCode();
                return JsonConvert.DeserializeObject<TResult>(await response.Content.ReadAsStringAsync());
            }
        }
    }

    public class PublicLoginVM
    {
        public string Username { get; set; }
        public string Password { get; set; }
    }

    public class PublicApiAccessDto
    {
        public string Token { get; set; }
    }

    public class PublicApiAttributeRequirementsDto
    {
        public PublicApiCategoryAttributeRequirementRootDto CategoryAttributeRequirementRoot { get; set; }
    }

    public class PublicApiCategoryAttributeRequirementRootDto
    {
        public PublicApiAttributeRequirementDto[] RequirementCollection { get; set; }
    }

    /// <summary>
    /// A category attribute; Id is the attribute (parameter) id.
    /// </summary>
    public class PublicApiAttributeRequirementDto
    {
        public int Id { get; set; }
        public AukroAttributeOption[] OptionCollection { get; set; }
    }

    public class PublicApiRequestOfferDto
    {
        public string Name { get; set; }
        public string Description { get; set; }
        public int CategoryId { get; set; }
        public int BuyNowQuantity { get; set; }
        /// <summary>
        /// An int, so the price is sent without a fractional part.
        /// </summary>
        public int BuyNowPrice { get; set; }
        public ICollection<PublicApiItemAttributeDto> Attributes { get; set; }
        public PublicApiItemLocationDto Location { get; set; }
        /// <summary>
        /// Days: 3, 5, 7, 10 or 30.
        /// </summary>
        public byte Duration { get; set; }
        public int ShippingTemplateId { get; set; }
        public int ReexposeType { get; set; }
        public ICollection<PublicApiItemImageDto> Images { get; set; }
    }

    public class PublicApiItemAttributeDto
    {
        public int AttributeId { get; set; }
        public ICollection<int> AttributeOptionIds { get; set; }
        public string AttributeValues { get; set; }
    }

    public class PublicApiItemLocationDto
    {
        public string CountryCode { get; set; }
        public string City { get; set; }
        public string PostCode { get; set; }
    }

    public class PublicApiItemImageDto
    {
        public string Url { get; set; }
    }

    public class PublicApiOfferDto
    {
        /// <summary>
        /// The id of the created offer, held as a long.
        /// </summary>
        public long ItemId { get; set; }
    }
}
