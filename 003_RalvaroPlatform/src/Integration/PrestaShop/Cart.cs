/*
 * Models a cart row for the PrestaShop CRUD API, serialized to JSON under these snake_case names.
 * id_cart stays null until PostCartAsync writes back the id the server returns.
 */
using System;

namespace Ralvaro.Platform.Integration.PrestaShop
{
    public class Cart
    {
        public Cart()
        {
        }

        public int? id_cart { get; set; }
        public int id_carrier { get; set; }
        public int id_address_delivery { get; set; }
        public int id_address_invoice { get; set; }
        public int id_customer { get; set; }
        public int id_guest { get; set; }
        /// <summary>
        /// Shop, language and currency default to id 1 unless the caller sets them.
        /// </summary>
        public int id_shop { get; set; } = 1;
        public string delivery_option { get; set; } = string.Empty;
        public int id_lang { get; set; } = 1;
        public int id_currency { get; set; } = 1;
        /// <summary>
        /// Both timestamps take the local time when the object is constructed, in year-month-day
        /// 24-hour format.
        /// </summary>
        public string date_add { get; set; } = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss");
        public string date_upd { get; set; } = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss");
    }
}
