/*
 * Holds integration-wide settings: the order status for new items, how order numbers and titles
 * are chosen, feedback handling, the default country and the export location. The key is a bool,
 * so the table can hold at most two rows.
 */
using Ralvaro.Model;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{

    [Table("integration_aukro_setting")]
    public class IntegrationAukroSetting
    {
        public const string DefaultWebApiKey = "<WEB_API_KEY>";

        public bool Id { get; set; }

        /// <summary>
        /// Nullable, so no status needs to be chosen. OrderStatusNewItem resolves it to a
        /// SellStatus.
        /// </summary>
        public short? IdOrderStatusNewItem { get; set; }

        /// <summary>
        /// 0 - ItemId
        /// 1 - TransactionId
        /// 2 - OrderId
        /// </summary>
        public byte OrderVariab { get; set; }


        /// <summary>
        /// 0 - ItemTitle
        /// 1 - ProductTitle
        /// </summary>
        public byte ProductOrderTitle { get; set; }

        public FeedbackTypes FeedbackType { get; set; }

        [StringLength(256)]
        public string FeedbackText { get; set; } = string.Empty;

        /// <summary>
        /// 56 is only the starting value. It refers to IntegrationAukroCountry through
        /// DefaultCountry, so it must match an existing country row's Id.
        /// </summary>
        public int DefaultCountryId { get; set; } = 56;

        [StringLength(100)]
        public string ExportCity { get; set; } = string.Empty;

        [StringLength(20)]
        public string ExportZip { get; set; } = string.Empty;

        public int ExportIdRegion { get; set; }

        [ForeignKey("IdOrderStatusNewItem")]
        public virtual SellStatus OrderStatusNewItem { get; set; }

        [ForeignKey("DefaultCountryId")]
        public virtual IntegrationAukroCountry DefaultCountry { get; set; }

        /// <summary>
        /// Stored as an enum; NONE is the zero value, so a new setting starts with no feedback
        /// handling.
        /// </summary>
        public enum FeedbackTypes
        {
            NONE,

            IMPORT_AFTER_CUSTOMER,

            IMPORT_ORDER_COMPLETE,

            ORDER_COMPLETE
        }

        /// <summary>
        /// OrderVariab and ProductOrderTitle are stored as plain bytes. This enum and
        /// ProductOrderTitleTypes list the same values in the same order (0 to 2, and 0 to 1), so
        /// casting the byte gives the matching case.
        /// </summary>
        public enum OrderVariabTypes
        {
            ITEM_ID,

            TRANSACTION_ID,

            ORDER_ID
        }

        public enum ProductOrderTitleTypes
        {
            ITEM_TITLE,

            PRODUCT_TITLE
        }
    }
}
