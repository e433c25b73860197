/*
 * Holds one offer listing for a Product under one account: prices, sale form, duration code,
 * delivery and payment flags, category, shipment and description templates, and child lists of
 * items, parameters, shipments and images. The unmapped properties turn stored values into Czech
 * display text. PriceBuyNowFinal falls back to the product's own price when no buy-now price is
 * stored. PriceString and StatusString build on PriceBuyNowFinal and on the items, listing type
 * and product stock.
 */
using Ralvaro.Model;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Linq;

namespace Ralvaro.Platform.Database
{
    [Table("integration_aukro_offer")]
    public class IntegrationAukroOffer : IExportable, ILoadable
    {
        public enum FormType
        {
            AUCTION,
            BUYNOW,
            BOTH
        }

        public IntegrationAukroOffer()
        {
            // The children are BindingLists, so a bound control is told of adds and removes. They
            // are created here so a new offer starts with empty, non-null collections.
            Items = new BindingList<IntegrationAukroItem>();
            ParameterCollection = new BindingList<IntegrationAukroOfferParameter>();
            ShipmentCollection = new BindingList<IntegrationAukroOfferShipment>();
            ImageCollection = new BindingList<IntegrationAukroOfferImage>();
        }

        [NotMapped]
        public string CategoryString
        {
            get
            {
                // With no category set, the text is "Není uvedena" (not specified).
                if (Category == null)
                    return "Není uvedena";
                return Category.Name;
            }
        }

        public int Id { get; set; }

        [StringLength(255)]
        public string Title { get; set; } = string.Empty;

        public string Description { get; set; } = string.Empty;

        [Column(TypeName = "datetime")]
        public DateTime? Date { get; set; }

        public decimal? PriceStart { get; set; }

        [NotMapped]
        public string PriceString
        {
            get
            {
                // AUCTION and BOTH show the start text, so a null start price reads "Výchozí".
                // BUYNOW shows the effective buy-now price with two decimals in the current
                // culture, so 250 becomes "250.00" or "250,00". A Form value outside the enum
                // yields null.
                switch (Form)
                {
                    case FormType.AUCTION:
                        return PriceStartString;
                    case FormType.BUYNOW:
                        return PriceBuyNowFinal.ToString("f2");
                    case FormType.BOTH:
                        return PriceStartString;
                    default:
                        return null;
                }
            }
        }

        public decimal? PriceBuyNow { get; set; }

        [NotMapped]
        public decimal PriceBuyNowFinal
        {
            get
            {
                // A null PriceBuyNow means the product's own price applies, read through
                // Product.GetPrice(). This path therefore needs Product to be loaded.
                if (!PriceBuyNow.HasValue)
                    return Product.GetPrice();
                return PriceBuyNow.Value;
            }
        }

        [NotMapped]
        public string ShipmentTemplateString
        {
            get
            {
                if (ShipmentTemplate == null)
                    return "Není uvedena";
                return ShipmentTemplate.Title;
            }
        }
        
        [NotMapped]
        public string StatusString
        {
            get
            {
                // The checks run in priority order. Any running item wins over planned ones. After
                // that, an automatic listing with stock above zero reads as paused
                // ("Pozastaveno"), and any non-automatic listing reads as stopped ("Zastaveno").
                // An automatic listing with no running or planned item and zero stock gives an
                // empty string.
                if (Enumerable.Any<IntegrationAukroItem>(Items, x => x.IdStatus == IntegrationAukroItem.StatusType.RUNNING))
                    return "Probíhá";
                if (Enumerable.Any<IntegrationAukroItem>(Items, x => x.IdStatus == IntegrationAukroItem.StatusType.PLANNED))
                    return "Naplánováno";
                if (this.ListingType == IntegrationAukroOfferListingType.Automatic && this.Product.QuantityAvailable > 0.0M)
                    return "Pozastaveno";
                if (this.ListingType != IntegrationAukroOfferListingType.Automatic)
                    return "Zastaveno";
                return string.Empty;
            }
        }

        [StringLength(64)]
        public string FirstBankAccountNumber { get; set; }

        [StringLength(64)]
        public string SecondBankAccountNumber { get; set; }

        [NotMapped]
        public string PriceStartString
        {
            get
            {
                // A null start price shows "Výchozí" (default) instead of a number.
                if (!this.PriceStart.HasValue) return "Výchozí";
                return this.PriceStart.Value.ToString("f2");
            }
        }

        [NotMapped]
        public string PriceBuyNowString
        {
            get
            {
                // The same rule applies to the buy-now price: null shows "Výchozí", otherwise two
                // decimals.
                if (!this.PriceBuyNow.HasValue) return "Výchozí";
                return this.PriceBuyNow.Value.ToString("f2");
            }
        }

        [NotMapped]
        public string QuantityString
        {
            get
            {
                // A null Quantity shows "Vše skladem" (all in stock).
                if (Quantity.HasValue) return Quantity.Value.ToString();
                return "Vše skladem";
            }
        }

        [NotMapped]
        public string LengthString
        {
            get
            {
                // Length holds a stored code, not a day count. Codes 0 to 4 map to 3, 5, 7, 10 and
                // 30 days, and 99 maps to "do vyprodání" (until sold out). Any other byte shows
                // "Neznámá". For example, Length = 2 displays "7 dnů".
                switch (Length)
                {
                    case 0:
                        return "3 dny";
                    case 1:
                        return "5 dnů";
                    case 2:
                        return "7 dnů";
                    case 3:
                        return "10 dnů";
                    case 4:
                        return "30 dnů";
                    case 99:
                        return "do vyprodání";
                    default:
                        return "Neznámá";
                }
            }
        }

        [NotMapped]
        public string UnitString => "ks";

        [NotMapped]
        public string FormString
        { 
            get
            {
                switch (this.Form)
                {
                    case FormType.AUCTION:
                        return "Aukce";
                    case FormType.BUYNOW:
                        return "Kup teď";
                    case FormType.BOTH:
                        return "Aukce + Kup teď";
                    default:
                        return "Neznámá";
                }
            }
        }

        [NotMapped]
        public string DeliveryWhoPaysString
        {
            get
            {
                // True means the buyer pays for delivery; false means the seller does.
                if (DeliveryWhoPays)
                    return "Kupující";
                return "Prodávající";
            }
        }

        public string ShipmentDescription { get; set; } = string.Empty;


        public byte Length { get; set; }

        public byte Unit { get; set; }

        public FormType Form { get; set; }

        /// <summary>
        /// The three promotion flags are nullable in storage but start as false on a new object.
        /// </summary>
        public bool? PropagationBold { get; set; } = false;

        public bool? PropagationHighlight { get; set; } = false;

        public bool? PropagationPrior { get; set; } = false;

        public bool DeliveryWhoPays { get; set; }

        public bool DeliveryAbroad { get; set; }

        public bool PaymentPre { get; set; }
        
        public IntegrationAukroOfferListingType ListingType { get; set; }

        public IntegrationAukroOfferIterationType IterationType { get; set; }
        
        /// <summary>
        /// Nullable, so an offer may exist without a category; CategoryString covers that case.
        /// </summary>
        public int? CategoryId { get; set; }

        public bool HasDynamicCategory { get; set; }

        /// <summary>
        /// Required key of the Product the offer sells. PriceBuyNowFinal and StatusString both read
        /// through this Product.
        /// </summary>
        public int IdProduct { get; set; }

        public int? IdShipmentTemplate { get; set; }

        /// <summary>
        /// Null stands for listing everything in stock, as QuantityString shows.
        /// </summary>
        public int? Quantity { get; set; }

        public short AccountId { get; set; }

        public short? TemplateId { get; set; }

        [ForeignKey("AccountId")]
        public virtual IntegrationAukroAccount Account { get; set; }

        [ForeignKey("CategoryId")]
        public virtual IntegrationAukroCategory Category { get; set; }

        [ForeignKey("IdProduct")]
        public virtual Product Product { get; set; }

        [ForeignKey("IdShipmentTemplate")]
        public virtual IntegrationAukroShipmentTemplate ShipmentTemplate { get; set; }


        public virtual BindingList<IntegrationAukroItem> Items { get; set; }

        /// <summary>
        /// Parameters link back through their OfferId, which is also the first part of their key.
        /// </summary>
        [ForeignKey("OfferId")]
        public virtual BindingList<IntegrationAukroOfferParameter> ParameterCollection { get; set; }

        public virtual BindingList<IntegrationAukroOfferShipment> ShipmentCollection { get; set; }

        public virtual BindingList<IntegrationAukroOfferImage> ImageCollection { get; set; }

        [ForeignKey("TemplateId")]
        public virtual IntegrationAukroTemplate Template { get; set; }

        public string GetAttribute(string Name)
        {
            return null;
        }

        public object GetRelatedObject(string Name)
        {
            return null;
        }

        public List<IExportable> GetRelatedObjects(string Name, Model.Context DB)
        {
            return null;
        }

        public object GetValue(string Name)
        {
            return null;
        }

        public void Load(string EntityType, object Entity, Model.Context DB)
        {
        }
    }
}
