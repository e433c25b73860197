/*
 * Models a customer_thread row for the CRUD API. id_customer_thread stays null until
 * PostCustomerThreadAsync sets it from the server's reply.
 */
using System;

namespace Ralvaro.Platform.Integration.PrestaShop
{
    public class CustomerThread
    {
        public CustomerThread()
        {
        }

        public int? id_customer_thread { get; set; }
        public int id_contact { get; set; }
        public int id_customer { get; set; }
        public int id_order { get; set; }
        public int id_product { get; set; }
        public string email { get; set; }
        /// <summary>
        /// Shop and language default to id 1, and status defaults to "open".
        /// </summary>
        public int id_shop { get; set; } = 1;
        public int id_lang { get; set; } = 1;
        public string status { get; set; } = "open";
        /// <summary>
        /// The token defaults to an empty string and the timestamps take the local construction
        /// time.
        /// </summary>
        public string token { get; set; } = string.Empty;
        public string date_add { get; set; } = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss");
        public string date_upd { get; set; } = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss");
    }
}
