/*
 * Wraps a table-oriented REST CRUD API where each path is the table prefix plus a table name,
 * resolved against the base address. Reads parse the JSON into FilterResult and take its records.
 * Each Post method serializes the entity to JSON, posts it to its table, parses the response body
 * as an integer id and writes that id back into the entity. Post responses are not status-checked,
 * so an error body makes int.Parse throw FormatException. Only PutStockAvailable and the second
 * step of PostOrderAsync call EnsureSuccessStatusCode.
 */
using Newtonsoft.Json;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Net.Http;
using System.Threading.Tasks;

namespace Ralvaro.Platform.Integration.PrestaShop
{
    public class PrestaShopCrudApiClient
    {
        /// <summary>
        /// Requests use relative paths, so they resolve against BaseAddress by standard Uri rules:
        /// without a trailing slash, the base's last path segment is replaced.
        /// </summary>
        private readonly HttpClient httpClient;
        private readonly string tablePrefix;

        /// <summary>
        /// With the default prefix, for example, the product carrier read requests
        /// "ps_product_carrier".
        /// </summary>
        public PrestaShopCrudApiClient(Uri baseAddress)
            : this(baseAddress, "ps_")
        {
        }

        public PrestaShopCrudApiClient(Uri baseAddress, string tablePrefix)
        {
            httpClient = new HttpClient()
            {
                BaseAddress = baseAddress
            };
            this.tablePrefix = tablePrefix;
        }

        /// <summary>
        /// Reads every row, unfiltered. A response with no records array makes ToList throw
        /// ArgumentNullException.
        /// </summary>
        public async Task<IEnumerable<ProductCarrier>> GetProductCarrierCollectionAsync()
        {
            HttpResponseMessage responseMessage = await httpClient.GetAsync($"{tablePrefix}product_carrier");
            string content = await responseMessage.Content.ReadAsStringAsync();

            FilterResult<ProductCarrier> apiResult = JsonConvert.DeserializeObject<FilterResult<ProductCarrier>>(content);
            return apiResult.records.ToList();
        }

        /// <summary>
        /// Filters on id_product, then keeps the row whose id_product_attribute is 0. It returns
        /// null when none matches and throws InvalidOperationException when several do.
        /// </summary>
        public async Task<StockAvailable> GetStockAvailableAsync(int productId)
        {
            HttpResponseMessage responseMessage = await httpClient.GetAsync($"{tablePrefix}stock_available?filter=id_product,eq,{productId}");
            string content = await responseMessage.Content.ReadAsStringAsync();

            FilterResult<StockAvailable> apiResult = JsonConvert.DeserializeObject<FilterResult<StockAvailable>>(content);
            return apiResult.records.SingleOrDefault(x => x.id_product_attribute == 0);
        }

        /// <summary>
        /// Both conditions are sent as repeated filter parameters. The result is the single
        /// matching row or null, and more than one row throws.
        /// </summary>
        public async Task<StockAvailable> GetStockAvailableAsync(int productId, int productCombinationId)
        {
            HttpResponseMessage responseMessage = await httpClient.GetAsync($"{tablePrefix}stock_available?filter=id_product,eq,{productId}&filter=id_product_attribute,eq,{productCombinationId}");
            string content = await responseMessage.Content.ReadAsStringAsync();

            FilterResult<StockAvailable> apiResult = JsonConvert.DeserializeObject<FilterResult<StockAvailable>>(content);
            return apiResult.records.SingleOrDefault();
        }

        /// <summary>
        /// StringContent without a media type is sent as UTF-8 text/plain. A body of "42", for
        /// instance, sets id_address to 42.
        /// </summary>
        public async Task PostAddressAsync(Address address)
        {
            HttpResponseMessage responseMessage = await httpClient.PostAsync($"{tablePrefix}address", new StringContent(JsonConvert.SerializeObject(address)));
            string content = await responseMessage.Content.ReadAsStringAsync();

            address.id_address = int.Parse(content);
        }

        /// <summary>
        /// Same post-then-parse pattern: the parsed id replaces the cart's null id_cart.
        /// </summary>
        public async Task PostCartAsync(Cart cart)
        {
            HttpResponseMessage responseMessage = await httpClient.PostAsync($"{tablePrefix}cart", new StringContent(JsonConvert.SerializeObject(cart)));
            string content = await responseMessage.Content.ReadAsStringAsync();

            cart.id_cart = int.Parse(content);
        }

        /// <summary>
        /// Writes the returned id into id_category. A non-numeric reply throws before the entity is
        /// changed.
        /// </summary>
        public async Task PostCategoryAsync(Category category)
        {
            HttpResponseMessage responseMessage = await httpClient.PostAsync($"{tablePrefix}category", new StringContent(JsonConvert.SerializeObject(category)));
            string content = await responseMessage.Content.ReadAsStringAsync();

            category.id_category = int.Parse(content);
        }

        /// <summary>
        /// Writes the returned id into id_customer using the same parse step.
        /// </summary>
        public async Task PostCustomerAsync(Customer customer)
        {
            HttpResponseMessage responseMessage = await httpClient.PostAsync($"{tablePrefix}customer", new StringContent(JsonConvert.SerializeObject(customer)));
            string content = await responseMessage.Content.ReadAsStringAsync();

            customer.id_customer = int.Parse(content);
        }

        /// <summary>
        /// The server's id goes into id_customer_message.
        /// </summary>
        public async Task PostCustomerMessageAsync(CustomerMessage customerMessage)
        {
            HttpResponseMessage responseMessage = await httpClient.PostAsync($"{tablePrefix}customer_message", new StringContent(JsonConvert.SerializeObject(customerMessage)));
            string content = await responseMessage.Content.ReadAsStringAsync();

            customerMessage.id_customer_message = int.Parse(content);
        }

        /// <summary>
        /// The server's id goes into id_customer_thread.
        /// </summary>
        public async Task PostCustomerThreadAsync(CustomerThread customerThread)
        {
            HttpResponseMessage responseMessage = await httpClient.PostAsync($"{tablePrefix}customer_thread", new StringContent(JsonConvert.SerializeObject(customerThread)));
            string content = await responseMessage.Content.ReadAsStringAsync();

            customerThread.id_customer_thread = int.Parse(content);
        }

        /// <summary>
        /// Runs two requests in order: a POST that creates the row and yields the id, then a PUT on
        /// that id.
        /// </summary>
        public async Task PostOrderAsync(Order order)
        {
            // The table path is "orders". If the POST reply is not an integer, int.Parse throws
            // and the PUT is never sent.
            HttpResponseMessage postResponseMessage = await httpClient.PostAsync($"{tablePrefix}orders", new StringContent(JsonConvert.SerializeObject(order)));
            string content = await postResponseMessage.Content.ReadAsStringAsync();

            order.id_order = int.Parse(content);

            // The current_state sent is the new order id as a string; a failing status of this
            // update throws HttpRequestException.
            (await httpClient.PutAsync($"{tablePrefix}orders/{order.id_order}", new StringContent(JsonConvert.SerializeObject(new { current_state = order.id_order.ToString() })))).EnsureSuccessStatusCode();
        }

        /// <summary>
        /// Writes the returned id into id_order_carrier.
        /// </summary>
        public async Task PostOrderCarrierAsync(OrderCarrier orderCarrier)
        {
            HttpResponseMessage responseMessage = await httpClient.PostAsync($"{tablePrefix}order_carrier", new StringContent(JsonConvert.SerializeObject(orderCarrier)));
            string content = await responseMessage.Content.ReadAsStringAsync();

            orderCarrier.id_order_carrier = int.Parse(content);
        }

        /// <summary>
        /// Writes the returned id into id_order_detail.
        /// </summary>
        public async Task PostOrderDetailAsync(OrderDetail orderDetail)
        {
            HttpResponseMessage responseMessage = await httpClient.PostAsync($"{tablePrefix}order_detail", new StringContent(JsonConvert.SerializeObject(orderDetail)));
            string content = await responseMessage.Content.ReadAsStringAsync();

            orderDetail.id_order_detail = int.Parse(content);
        }

        /// <summary>
        /// Sends the whole object to the row addressed by id_stock_available, which the caller must
        /// have set, for example from GetStockAvailableAsync. A non-success status throws
        /// HttpRequestException.
        /// </summary>
        public async Task PutStockAvailable(StockAvailable stockAvailable)
        {
            (await httpClient.PutAsync($"{tablePrefix}stock_available/{stockAvailable.id_stock_available}", new StringContent(JsonConvert.SerializeObject(stockAvailable)))).EnsureSuccessStatusCode();
        }
    }
}
