/*
 * Wraps one HttpClient, rooted at the base URL given to the constructor, to call the service's
 * account, token, customer and bulk-delete endpoints. Authenticate or AuthenticateAsync posts
 * credentials to the token endpoint and, on success, stores a bearer token in the client's default
 * headers, so later requests through this instance carry it. Calling either one again first clears
 * that header. Most methods hand back the raw HTTP status code; the account methods turn failures
 * into exceptions, and GetCustomerAsync returns null. Dispose releases the shared HttpClient, and
 * later requests through it fail.
 */
using Ralvaro.Service.Api.Model;
using Newtonsoft.Json;
using System;
using System.Collections.Generic;
using System.Net;
using System.Net.Http;
using System.Net.Http.Headers;
using System.Threading.Tasks;

namespace Ralvaro.Service.Api.Client
{
  /// <summary>
  /// The client for API service.
  /// </summary>
  public class ServiceClient : IDisposable
  {
    /// <summary>
    /// This is public, so a caller that changes its headers or base address changes them for every
    /// method here.
    /// </summary>
    public HttpClient HttpClient { get; }

    /// <summary>
    /// Initializes a new instance of the <see cref="ServiceClient"/> class.
    /// </summary>
    public ServiceClient(string url)
    {
      HttpClient = new HttpClient { BaseAddress = new Uri(url) };
    }

    /// <summary>Gets the account information asynchronously.</summary>
    /// <returns>As asynchroous operation.
    /// The task object representing the information about the account.</returns>
    public async Task<Account> GetPlatformAsync()
    {
      var response = await HttpClient.GetAsync("api/account");
      if (!response.IsSuccessStatusCode)
      {
        // Any non-success status, including 401 before authentication, becomes an
        // ApplicationException that carries only the reason phrase; the body is not read.
        throw new ApplicationException(response.ReasonPhrase);
      }
      return await response.Content.ReadAsAsync<Account>();
    }

    /// <summary>Registers an account asynchronously.</summary>
    /// <returns>As asynchroous operation.
    /// The task object representing the information about the registered account.</returns>
    public async Task<Account> RegisterAccount(AccountRegisterRequest request)
    {
      var response = await HttpClient.PostAsJsonAsync("api/account/register", request);
      // The body is read before the status check, so the same text can become either the account
      // or one of the error exceptions.
      var content = await response.Content.ReadAsStringAsync();
      if (!response.IsSuccessStatusCode)
      {
        if (response.StatusCode == HttpStatusCode.BadRequest)
        {
          // A 400 body is mapped onto InvalidRequestException through its JsonConstructor, so the
          // JSON needs a message field. The deserialized exception is thrown, not returned.
          throw JsonConvert.DeserializeObject<InvalidRequestException>(content);
        }
        if (response.StatusCode == HttpStatusCode.InternalServerError)
        {
          // A 500 body supplies exceptionMessage, exceptionType and stackTrace. The type name is
          // resolved in this process, so Type is null when that type cannot be found here.
          throw JsonConvert.DeserializeObject<InternalServerException>(content);
        }

        // Any other failing status, such as 401 or 404, ends here without its body being
        // inspected.
        throw new NotImplementedException();
      }

      return JsonConvert.DeserializeObject<Account>(content);
    }

    /// <summary>Authenticates HTTP client</summary>
    /// <param name="user">The user name.</param>
    /// <param name="password">The user password.</param>
    /// <returns>true if an access token was obtained; otherwise false.</returns>
    public bool Authenticate(string user, string password)
    {
      // Clearing first means a failed attempt leaves the client without a token instead of keeping
      // an earlier one.
      HttpClient.DefaultRequestHeaders.Authorization = null;

      // These are the OAuth2 password-grant fields, sent as form-urlencoded content.
      var body = new Dictionary<string, string>
      {
        {"userName", user},
        {"password", password},
        {"grant_type", "password"},
      };


      // "token" is relative to the base address, so it sits beside the api/ routes rather than
      // under them.
      var message = new HttpRequestMessage(HttpMethod.Post, "token")
      {
        Content = new FormUrlEncodedContent(body)
      };

      // This blocks the calling thread until the response arrives.
      var response = HttpClient.SendAsync(message).GetAwaiter().GetResult();

      if (response.IsSuccessStatusCode)
      {
        var tokenResponse = JsonConvert.DeserializeObject<Dictionary<string, string>>(response.Content.ReadAsStringAsync().GetAwaiter().GetResult());
        // A successful response without access_token still returns false, and the header stays
        // cleared.
        if (tokenResponse.ContainsKey("access_token"))
        {
          // The token is set on DefaultRequestHeaders, so it applies to every later call on this
          // instance until the next authentication clears it.
          HttpClient.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", tokenResponse["access_token"]);
          return true;
        }
      }

      return false;
    }

    /// <summary>
    /// This is the same flow as Authenticate but awaited. Both write the same shared header, so
    /// when calls overlap, the one that finishes last decides the token.
    /// </summary>
    public async Task<bool> AuthenticateAsync(string user, string password)
    {
      HttpClient.DefaultRequestHeaders.Authorization = null;

      var body = new Dictionary<string, string>
      {
        {"userName", user},
        {"password", password},
        {"grant_type", "password"},
      };


      var message = new HttpRequestMessage(HttpMethod.Post, "token")
      {
        Content = new FormUrlEncodedContent(body)
      };

      var response = await HttpClient.SendAsync(message);

      if (response.IsSuccessStatusCode)
      {
        var tokenResponse = JsonConvert.DeserializeObject<Dictionary<string, string>>(await response.Content.ReadAsStringAsync());
        if (tokenResponse.ContainsKey("access_token"))
        {
          HttpClient.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", tokenResponse["access_token"]);
          return true;
        }
      }

      return false;
    }

    /// <summary>Gets the customer record specified by <paramref name="id" /> parameter.</summary>
    /// <param name="id">The customer ID.</param>
    /// <returns>As asynchroous operation. As result returns
    /// The task object representing the customer record.</returns>
    public async Task<Customer> GetCustomerAsync(int id)
    {
      // The id is formatted into the path; for example, 42 gives api/customer/42.
      var response = await HttpClient.GetAsync($"api/customer/{id}");
      if (response.IsSuccessStatusCode)
      {
        return await response.Content.ReadAsAsync<Customer>();
      }

      // Any failing status yields null, so a caller cannot tell a missing customer from a refused
      // request.
      return null;
    }

    public async Task<HttpStatusCode> DeleteCustomerAsync(int id)
    {
      // The status is returned as is; no response status makes this throw.
      var response = await HttpClient.DeleteAsync($"api/customer/{id}");
      return response.StatusCode;
    }

    public HttpStatusCode DeleteAssemblyCollection(IEnumerable<int> ids)
    {
      // The ids [3, 7] give api/assembly?ids=3&ids=7. An empty sequence gives api/assembly?ids=
      // with no values.
      var url = "api/assembly?ids=" + String.Join("&ids=", ids);
      // .Result blocks until the response arrives, and a transport failure surfaces wrapped in an
      // AggregateException.
      var response = HttpClient.DeleteAsync(url).Result;
      return response.StatusCode;
    }

    public HttpStatusCode DeleteBuyCollection(IEnumerable<int> ids)
    {
      var url = "api/buy?ids=" + String.Join("&ids=", ids);
      var response = HttpClient.DeleteAsync(url).Result;
      return response.StatusCode;
    }

    public HttpStatusCode DeleteCustomerCollection(IEnumerable<int> ids)
    {
      var url = "api/customer?ids=" + String.Join("&ids=", ids);
      var response = HttpClient.DeleteAsync(url).Result;
      return response.StatusCode;
    }

    public HttpStatusCode DeleteParcelCollection(IEnumerable<int> ids)
    {
      var url = "api/parcel?ids=" + String.Join("&ids=", ids);
      var response = HttpClient.DeleteAsync(url).Result;
      return response.StatusCode;
    }

    public HttpStatusCode DeletePaymentCollection(IEnumerable<int> ids)
    {
      var url = "api/payment?ids=" + String.Join("&ids=", ids);
      var response = HttpClient.DeleteAsync(url).Result;
      return response.StatusCode;
    }

    public HttpStatusCode DeleteProductCollection(IEnumerable<int> ids)
    {
      var url = "api/product?ids=" + String.Join("&ids=", ids);
      var response = HttpClient.DeleteAsync(url).Result;
      return response.StatusCode;
    }

    public HttpStatusCode DeleteSellCollection(IEnumerable<int> ids)
    {
      var url = "api/sell?ids=" + String.Join("&ids=", ids);
      var response = HttpClient.DeleteAsync(url).Result;
      return response.StatusCode;
    }

    public async Task<HttpStatusCode> UpdateSellAsync()
    {
      // This posts with no body, and the status code is the only result.
      var response = await HttpClient.PostAsync($"api/sell", null);
      return response.StatusCode;
    }

    public HttpStatusCode DeleteServisCustomerCollection(IEnumerable<int> ids)
    {
      var url = $"api/serviscustomer?ids=" + String.Join("&ids=", ids);
      var response = HttpClient.DeleteAsync(url).Result;
      return response.StatusCode;
    }

    public HttpStatusCode DeleteServisCustomerBulkCollection(IEnumerable<int> ids)
    {
      var url = $"api/serviscustomerbulk?ids=" + String.Join("&ids=", ids);
      var response = HttpClient.DeleteAsync(url).Result;
      return response.StatusCode;
    }

    public HttpStatusCode DeleteServisDealerCollection(IEnumerable<int> ids)
    {
      var url = $"api/servisdealer?ids=" + String.Join("&ids=", ids);
      var response = HttpClient.DeleteAsync(url).Result;
      return response.StatusCode;
    }

    public HttpStatusCode DeleteServisDealerBulkCollection(IEnumerable<int> ids)
    {
      var url = $"api/servisdealerbulk?ids=" + String.Join("&ids=", ids);
      var response = HttpClient.DeleteAsync(url).Result;
      return response.StatusCode;
    }

    public HttpStatusCode DeleteIntegrationAukroItemCollection(IEnumerable<long> ids)
    {
      // The query has the same repeated-key form as the other collection deletes, but the ids here
      // are longs.
      var url = $"api/integration/aukro/item?ids=" + String.Join("&ids=", ids);
      var response = HttpClient.DeleteAsync(url).Result;
      return response.StatusCode;
    }

    public HttpStatusCode DeleteIntegrationAukroOfferCollection(IEnumerable<int> ids)
    {
      var url = $"api/integration/aukro/offer?ids=" + String.Join("&ids=", ids);
      var response = HttpClient.DeleteAsync(url).Result;
      return response.StatusCode;
    }

    /// <summary>
    /// Free resources;
    /// </summary>
    public void Dispose()
    {
      // This disposes the client built in the constructor, along with the handler it created.
      HttpClient.Dispose();
    }
  }
}
