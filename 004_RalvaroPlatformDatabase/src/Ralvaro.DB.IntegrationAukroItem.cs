/*
 * Maps a marketplace listing: account, category, product, dates, price, quantity, promotion flags,
 * bids and a cancel request. Its images, parameters, shipments and deals hang off it. Unmapped
 * properties derive a status from DateStart and DateEnd, compared in UTC, and give local-time
 * display strings. Load attaches the item to a product or to an offer and its product.
 */
using Ralvaro.Model;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("integration_aukro_item")]
    public class IntegrationAukroItem : ILoadable
    {
        /// <summary>
        /// Computed by IdStatus and never stored.
        /// </summary>
        public enum StatusType
        {
            PLANNED = 0,
            RUNNING = 1,
            ENDED = 2,
            UNKNOWN = 3
        }
        /// <summary>
        /// The key is not generated, so Id must be set before insert.
        /// </summary>
        [Key]
        [DatabaseGenerated(DatabaseGeneratedOption.None)]

        public long Id { get; set; }

        public short? IdAccount { get; set; }
        public int? CategoryId { get; set; }
        public int? OfferId { get; set; }
        public int? ProductId { get; set; }
        [Column(TypeName = "datetime")]
        public DateTime? DateStart { get; set; }
        [Column(TypeName = "datetime")]
        public DateTime? DateEnd { get; set; }
        [StringLength(255)]
        public string Title { get; set; } = string.Empty;
        public decimal Price { get; set; }
        public int Quantity { get; set; }
        public bool BankPaymentEnabled { get; set; }
        public bool PropagationBold { get; set; }
        public bool PropagationHighlight { get; set; }
        public bool PropagationPrior { get; set; }
        public int? BidCount { get; set; }
        public string BankAccountNumber { get; set; }
        public bool CancelRequested { get; set; }

        [NotMapped]
        public StatusType IdStatus
        {
            // The checks run in order, and an end date in the past wins. With no start and an end
            // already past the result is ENDED. A start one hour ahead gives PLANNED. A start one
            // hour ago with an end in two hours, or with no end, gives RUNNING. A missing start
            // with no end, or with a future end, falls through to UNKNOWN. UtcNow is read again at
            // each comparison, so the stored dates are treated as UTC.
            get
            {
                if (DateEnd.HasValue)
                {
                    if (DateEnd.Value < DateTime.UtcNow)
                    {
                        return StatusType.ENDED;
                    }
                }
                if (DateStart.HasValue)
                {
                    if (DateStart.Value > DateTime.UtcNow)
                    {
                        return StatusType.PLANNED;
                    }
                }
                if (DateStart.HasValue && DateStart.Value <= DateTime.UtcNow &&
                    (!DateEnd.HasValue || DateEnd.Value >= DateTime.UtcNow))
                {
                    return StatusType.RUNNING;
                }

                return StatusType.UNKNOWN;
            }
        }

        [NotMapped]
        public string Status
        {
            get
            {
                // Turns IdStatus into a Czech display label. UNKNOWN and any other value give the
                // default label.
                switch (IdStatus)
                {
                    case StatusType.PLANNED:
                        return "Naplánovano";
                    case StatusType.RUNNING:
                        return "Probíhá";
                    case StatusType.ENDED:
                        return "Skončeno";
                    default:
                        return "Neznámý";
                }
            }
        }

        /// <summary>
        /// ToLocalTime treats a value of unspecified kind as UTC, so a date read from the database
        /// is shifted from UTC into the machine's zone.
        /// </summary>
        public DateTime? DateStartLocal
        {
            get
            {
                if (DateStart != null)
                {
                    return DateStart.Value.ToLocalTime();
                }

                return null;
            }
        }

        public DateTime? DateEndLocal
        {
            get
            {
                if (DateEnd != null)
                {
                    return DateEnd.Value.ToLocalTime();
                }

                return null;
            }
        }

        public string DateStartLocalString
        {
            get
            {
                if (DateStartLocal != null)
                {
                    // The format has day and month without leading zeros and a 24-hour clock. A
                    // missing date gives a fixed "not entered" text.
                    return DateStartLocal.Value.ToString("d.M.yyyy H:mm");
                }
                return $"Není zadáno";
            }
        }

        public string DateEndLocalString
        {
            get
            {
                if (DateEndLocal != null)
                {
                    return DateEndLocal.Value.ToString("d.M.yyyy H:mm");
                }
                return $"Není zadáno";
            }
        }

        public virtual Product Product { get; set; }

        [ForeignKey("IdAccount")]
        public virtual IntegrationAukroAccount IntegrationAukroAccount { get; set; }

        [ForeignKey("CategoryId")]
        public virtual IntegrationAukroCategory IntegrationAukroCategory { get; set; }

        /// <summary>
        /// The description row is found through its IdItem key.
        /// </summary>
        [ForeignKey("IdItem")]
        public virtual IntegrationAukroItemDescription IntegrationAukroItemDescription { get; set; }

        public virtual IntegrationAukroOffer Offer { get; set; }
        public virtual BindingList<IntegrationAukroDeal> DealCollection { get; set; }


        /// <summary>
        /// Each ForeignKey here names the property on the child row that points back to this item's
        /// Id.
        /// </summary>
        [ForeignKey("IntegrationAukroItemId")]
        public virtual HashSet<IntegrationAukroItemImage> ImageCollection { get; set; }

        [ForeignKey("ItemId")]
        public virtual HashSet<IntegrationAukroItemParameter> ParameterCollection { get; set; }

        [ForeignKey("ItemId")]
        public virtual HashSet<IntegrationAukroItemShipment> ShipmentCollection { get; set; }

        /// <summary>
        /// Creates every collection empty, so Load and other callers can add to them right away.
        /// </summary>
        public IntegrationAukroItem()
        {
            DealCollection = new BindingList<IntegrationAukroDeal>();

            ImageCollection = new HashSet<IntegrationAukroItemImage>();
            ParameterCollection = new HashSet<IntegrationAukroItemParameter>();
            ShipmentCollection = new HashSet<IntegrationAukroItemShipment>();
        }

        /// <summary>
        /// Entity types other than "product" and "shop_aukro_offer" are ignored. For
        /// "shop_aukro_offer" the offer's Product must be non-null, and it must have a non-null
        /// IntegrationAukroItemCollection.
        /// </summary>
        public void Load(string entityType, object entity, Ralvaro.Model.Context context)
        {
            if (entityType == "product")
            {
                this.Product = (Product)entity;
            }
            else if (entityType == "shop_aukro_offer")
            {
                this.Product = ((IntegrationAukroOffer)entity).Product;

                this.Offer = (IntegrationAukroOffer)entity;

                // The Contains check stops this item from being added twice when Load runs again.
                // It keeps the product's side of the link in step with the item's.
                if (!this.Product.IntegrationAukroItemCollection.Contains(this))
                    this.Product.IntegrationAukroItemCollection.Add(this);
            }
        }
    }
}
