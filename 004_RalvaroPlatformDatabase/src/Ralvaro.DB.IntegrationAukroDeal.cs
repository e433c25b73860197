/*
 * Maps one marketplace deal: a quantity of a listed item bought at a date. It can be linked to an
 * order, a buyer and a local sale item. The Id is supplied from outside, and FeedbackAdded starts
 * false.
 */
using System;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("integration_aukro_deal")]
    public class IntegrationAukroDeal
    {
        [DatabaseGenerated(DatabaseGeneratedOption.None)]
        public long Id { get; set; }
        /// <summary>
        /// Order, buyer and sale item links are all nullable, but IntegrationAukroItemId is not, so
        /// every deal must belong to a listed item.
        /// </summary>
        public int? IntegrationAukroOrderId { get; set; }
        public long? IntegrationAukroCustomerId { get; set; }
        public long IntegrationAukroItemId { get; set; }
        public int? SellItemId { get; set; }
        public int Quantity { get; set; }
        [Column("Date")]
        public DateTime Date { get; set; }
        public bool FeedbackAdded { get; set; } = false;

        #region ### Relations ###

        public virtual SellItem SellItem { get; set; }

        [ForeignKey("IntegrationAukroCustomerId")]
        public virtual IntegrationAukroCustomer IntegrationAukroCustomer { get; set; }

        [ForeignKey("IntegrationAukroOrderId")]
        public virtual IntegrationAukroOrder IntegrationAukroOrder { get; set; }

        [ForeignKey("IntegrationAukroItemId")]
        public virtual IntegrationAukroItem IntegrationAukroItem { get; set; }

        #endregion
    }
}
