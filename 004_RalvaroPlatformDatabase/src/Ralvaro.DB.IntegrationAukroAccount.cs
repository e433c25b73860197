/*
 * Maps a marketplace account: credentials, a feedback text, three stored event and feedback
 * counters, switches for listing and each import kind, and a bank account number. The account owns
 * its listed items. An optional category restriction limits where listing is allowed.
 */
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("integration_aukro_account")]
    public class IntegrationAukroAccount
    {
        /// <summary>
        /// Values for ListingCategoryRestrictionType: "I" for include, "E" for exclude.
        /// </summary>
        public static class ListingCategoryRestriction
        {
            public const string Include = "I";
            public const string Exclude = "E";
        }
        public short Id { get; set; }

        [StringLength(128)]
        public string Login { get; set; } = string.Empty;

        [StringLength(128)]
        public string Pass { get; set; } = string.Empty;

        [StringLength(256)]
        public string Feedback { get; set; } = string.Empty;

        public long LastFeedback { get; set; }
        public long LastEventId { get; set; }
        public long LastDealEventId { get; set; }
        public bool ListingEnabled { get; set; }
        public bool CategoryImportEnabled { get; set; }
        public bool ProductImportEnabled { get; set; }
        public bool StockImportEnabled { get; set; }
        public bool SellImportEnabled { get; set; }
        public string BankAccountNumber { get; set; }

        /// <summary>
        /// Both restriction properties have private setters. Code outside this class can read them
        /// but not assign them.
        /// </summary>
        public int? ListingRestrictionCategoryId { get; private set; }
        public string ListingCategoryRestrictionType { get; private set; }

        public virtual HashSet<IntegrationAukroItem> ItemCollection { get; set; }
        public IntegrationAukroAccount()
        {
            ItemCollection = new HashSet<IntegrationAukroItem>();
        }
    }
}
