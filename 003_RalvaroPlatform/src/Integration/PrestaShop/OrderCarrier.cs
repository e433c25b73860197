/*
 * Models an order_carrier row. id_order_carrier stays null until PostOrderCarrierAsync sets it.
 */
using System;

namespace Ralvaro.Platform.Integration.PrestaShop
{
    public class OrderCarrier
    {
        public OrderCarrier()
        {
        }

        public int? id_order_carrier { get; set; }
        public int id_order { get; set; }
        public int id_carrier { get; set; }
        /// <summary>
        /// The cost is sent twice, without and with tax, and the caller must fill both.
        /// </summary>
        public decimal shipping_cost_tax_excl { get; set; }
        public decimal shipping_cost_tax_incl { get; set; }
        public decimal weight { get; set; }
        public string date_add { get; set; } = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss");
    }
}
