/*
 * Maps a marketplace order, with an externally supplied Id and a decimal Value. Its deals point to
 * it through IntegrationAukroOrderId.
 */
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("integration_aukro_order")]
    public class IntegrationAukroOrder
    {
        [DatabaseGenerated(DatabaseGeneratedOption.None)]
        public int Id { get; set; }
        public decimal Value { get; set; }
        public virtual HashSet<IntegrationAukroDeal> DealCollection { get; set; }

        public IntegrationAukroOrder()
        {
            DealCollection = new HashSet<IntegrationAukroDeal>();
        }
    }
}
