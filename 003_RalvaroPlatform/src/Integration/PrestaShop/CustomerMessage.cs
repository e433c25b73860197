/*
 * Models a customer_message row for the CRUD API. id_customer_message stays null until
 * PostCustomerMessageAsync fills it from the server response.
 */
using System;

namespace Ralvaro.Platform.Integration.PrestaShop
{
    public class CustomerMessage
    {
        public CustomerMessage()
        {
        }

        public int? id_customer_message { get; set; }
        public int id_customer_thread { get; set; }
        public int id_employee { get; set; }
        public string message { get; set; }
        public bool read { get; set; }
        /// <summary>
        /// The file name, IP address and user agent default to empty strings, not null, so they
        /// serialize as "".
        /// </summary>
        public string file_name { get; set; } = string.Empty;
        public string ip_address { get; set; } = string.Empty;
        public string user_agent { get; set; } = string.Empty;
        public string date_add { get; set; } = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss");
        public string date_upd { get; set; } = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss");
        /// <summary>
        /// The @ escapes the C# keyword, so the JSON property is named private. It defaults to 1.
        /// </summary>
        public int  @private { get; set; } = 1;
    }
}
