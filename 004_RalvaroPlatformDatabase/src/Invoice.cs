/*
 * An invoice keyed by number and prefix, both set by the application. It holds the billing
 * address, currency and dates. Value is the total of the loaded items. The export members forward
 * to the linked Sell and return null when there is none; GetRelatedObject resolves three relations
 * itself first.
 */
using System.ComponentModel.DataAnnotations.Schema;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.Linq;
using Ralvaro.Model;

namespace Ralvaro.Platform.Database
{
    [Table("invoice")]
    public class Invoice : IExportable, ISimpleCustomer
    {
        /// <summary>
        /// The number is not generated, so the caller must assign it. The same number can exist
        /// under different prefixes, because IdPrefix is part of the key.
        /// </summary>
        [Key, Column(Order = 0), DatabaseGenerated(DatabaseGeneratedOption.None)]
        public int Id { get; set; }

        [Key, Column(Order = 1), StringLength(8), DatabaseGenerated(DatabaseGeneratedOption.None)]
        public string IdPrefix { get; set; }

        [StringLength(2)]
        public string CountryCode { get; set; }

        public int? IdCustomer { get; set; }

        public int? IdOrder { get; set; }

        public int? SourceId { get; set; }

        public string SourceIdPrefix { get; set; }

        public System.DateTime DateCreated { get; set; }

        public System.DateTime DateTaxed { get; set; }

        public System.DateTime DateDue { get; set; }

        /// <summary>
        /// New invoices default to CZK, which must exist as a Currency key.
        /// </summary>
        public string CurrencyCode { get; set; } = "CZK";

        [StringLength(65535), Column(TypeName = "text")]
        public string Note { get; set; } = string.Empty;

        [StringLength(100)]
        public string Company { get; set; } = string.Empty;

        [StringLength(50)]
        public string Name { get; set; } = string.Empty;

        [StringLength(50)]
        public string Surname { get; set; } = string.Empty;

        [StringLength(50)]
        public string Street { get; set; } = string.Empty;

        [StringLength(50)]
        public string City { get; set; } = string.Empty;

        [StringLength(5)]
        public string Zip { get; set; } = string.Empty;

        [StringLength(11)]
        public string Ico { get; set; } = string.Empty;

        [StringLength(20)]
        public string Dic { get; set; } = string.Empty;

        /// <summary>
        /// Not mapped, so the value is not stored. After loading, it is an empty string again.
        /// </summary>
        [NotMapped]
        public string Phone { get; set; } = string.Empty;

        [NotMapped]
        public string Email { get; set; } = string.Empty;

        public byte[] Guid { get; set; }

        [ForeignKey("CountryCode")]
        public virtual Country Country { get; set; }
        [ForeignKey("CurrencyCode")]
        public virtual Currency Currency { get; set; }
        [ForeignKey("IdCustomer")]
        public virtual Customer Customer { get; set; }
        [ForeignKey("IdPrefix")]
        public virtual InvoicePrefix Prefix { get; set; }
        /// <summary>
        /// Links to another invoice through its full composite key, in the same order: number, then
        /// prefix.
        /// </summary>
        [ForeignKey("SourceId, SourceIdPrefix")]
        public virtual Invoice Source { get; set; }

        public virtual Sell Sell { get; set; }

        public virtual Payment TaxedPayment { get; set; }
        public virtual HashSet<InvoiceItem> ItemCollection { get; set; }
        public virtual HashSet<Payment> PaymentCollection { get; set; }

        public Invoice()
        {
            ItemCollection = new HashSet<InvoiceItem>();
            PaymentCollection = new HashSet<Payment>();
        }

        /// <summary>
        /// Sums Price times Quantity over the items currently in ItemCollection, and gives 0 when
        /// none are loaded. For example, items 100×3 and 50×1 give 350.
        /// </summary>
        public decimal Value
        {
            get
            {
                return ItemCollection.Sum(x => x.Price * x.Quantity);
            }
        }

        public string GetAttribute(string name)
        {
            if (Sell != null)
                return Sell.GetAttribute(name);

            return null;
        }

        public object GetRelatedObject(string name)
        {
            // ToLower makes the three names below case-insensitive, and a null name throws. Any
            // other name is asked of Sell, or gives null without one.
            switch (name.ToLower())
            {
                case "sell": return Sell;
                case "source": return Source;
                case "taxed_payment": return TaxedPayment;
                default:
                    if (Sell != null)
                        return Sell.GetRelatedObject(name);
                    break;
            }

            return null;
        }

        public List<IExportable> GetRelatedObjects(string name, Model.Context context)
        {
            if (Sell != null)
                return Sell.GetRelatedObjects(name, context);

            return null;
        }

        public object GetValue(string name)
        {
            if (Sell != null)
                return Sell.GetValue(name);

            return null;
        }
    }
}
