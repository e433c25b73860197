/*
 * Stores one bulk dealer servis record in servis_dealer_bulk: a group of DealerServis items with
 * its own billing and shipping address, an optional customer link and parcels. Totals and the
 * Final flag are recomputed from the item collection on every read, so they reflect whatever items
 * are loaded at that moment. ChangeStatus passes a status to every item and then calls AddHistory
 * once for the bulk. GetAttribute and the related-object methods expose fields by string key for
 * export. Load copies a customer's addresses and contact data into the record.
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
    [Table("servis_dealer_bulk")]
    public class DealerServisBulk : ServisDealerBulkBase, ICustomer, IExportable, ILoadable, IParcel, IStatus
    {
        /// <summary>
        /// Nullable, so a record can exist without a customer; it is the key behind the Customer
        /// navigation below.
        /// </summary>
        public int? IdCustomer { get; set; }

        /// <summary>
        /// Two-character country codes are the keys for InvCountry and PostCountry;
        /// DealerServisBulkFactory fills both with the same code.
        /// </summary>
        [StringLength(2)]
        public string InvCountryCode { get; set; }

        [StringLength(2)]
        public string PostCountryCode { get; set; }

        /// <summary>
        /// Address strings start empty rather than null, so on a new instance GetAttribute returns
        /// "" for a field that was never filled.
        /// </summary>
        [StringLength(100)]
        public string InvCompany { get; set; } = string.Empty;

        [StringLength(50)]
        public string InvName { get; set; } = string.Empty;

        [StringLength(50)]
        public string InvSurname { get; set; } = string.Empty;

        [StringLength(50)]
        public string InvStreet { get; set; } = string.Empty;

        [StringLength(50)]
        public string InvCity { get; set; } = string.Empty;

        [StringLength(5)]
        public string InvZip { get; set; } = string.Empty;

        [StringLength(100)]
        public string PostCompany { get; set; } = string.Empty;

        [StringLength(50)]
        public string PostName { get; set; } = string.Empty;

        [StringLength(50)]
        public string PostSurname { get; set; } = string.Empty;

        [StringLength(50)]
        public string PostStreet { get; set; } = string.Empty;

        [StringLength(50)]
        public string PostCity { get; set; } = string.Empty;

        [StringLength(5)]
        public string PostZip { get; set; } = string.Empty;

        [StringLength(20)]
        public string Phone { get; set; } = string.Empty;

        [StringLength(100), DataType(DataType.EmailAddress)]
        public string Email { get; set; } = string.Empty;


        #region Navigation

        /// <summary>
        /// Each ForeignKey attribute binds a navigation to the key property named in it.
        /// </summary>
        [ForeignKey(nameof(IdCustomer))]
        public virtual Customer Customer { get; set; }

        [ForeignKey(nameof(InvCountryCode))]
        public virtual Country InvCountry { get; set; }

        [ForeignKey(nameof(PostCountryCode))]
        public virtual Country PostCountry { get; set; }

        #endregion


        /// <summary>
        /// Items of the bulk; every total below and ChangeStatus walk this list. BindingList raises
        /// change notifications when items are added or removed.
        /// </summary>
        public virtual BindingList<DealerServis> DealerServisCollection { get; set; }

        public virtual BindingList<Parcel> ParcelCollection { get; set; }

        /// <summary>
        /// Both collections start empty, never null, so the totals and the barcode lookup can
        /// enumerate them straight away.
        /// </summary>
        public DealerServisBulk()
        {
            DealerServisCollection = new BindingList<DealerServis>();
            ParcelCollection = new BindingList<Parcel>();
        }

        #region Temporary

        /// <summary>
        /// True only when every item's status is final; All over an empty collection is true, so a
        /// bulk with no items reads as final.
        /// </summary>
        public bool Final
        {
            get
            {
                return DealerServisCollection.All(x => x.Status.Final);
            }
        }

        /// <summary>
        /// Summed on every read, not cached; an empty collection gives 0.
        /// </summary>
        public int ProductInQuantity
        {
            get
            {
                return DealerServisCollection.Sum(x => x.ProductInQuantityTotal);
            }
        }

        public int ProductOutQuantity
        {
            get
            {
                return DealerServisCollection.Sum(x => x.ProductOutQuantityTotal);
            }
        }

        /// <summary>
        /// Multiplies each item's ProductInPrice by its ProductInQuantityTotal and sums the
        /// products, e.g. items at 100 × 2 and 50 × 1 give 250.
        /// </summary>
        public decimal ProductInPrice
        {
            get
            {
                return DealerServisCollection.Sum(x => x.ProductInPrice * x.ProductInQuantityTotal);
            }
        }

        /// <summary>
        /// Same weighting for the outgoing side, using ProductOutPrice and ProductOutQuantityTotal.
        /// </summary>
        public decimal ProductOutPrice
        {
            get
            {
                return DealerServisCollection.Sum(x => x.ProductOutPrice * x.ProductOutQuantityTotal);
            }
        }

        /// <summary>
        /// NotMapped, like Dic below: neither value is stored in servis_dealer_bulk.
        /// </summary>
        [NotMapped]
        public string Ico { get; set; }

        [NotMapped]
        public string Dic { get; set; }
        #endregion
        

        #region IStatus

        #region Method

        /// <summary>
        /// Forwards the same status object and context to each item in list order, then adds one
        /// history entry for the bulk. The cast to ServisDealerStatus runs only after the loop, so
        /// a status of another type leaves every item already changed and throws
        /// InvalidCastException before any history is added.
        /// </summary>
        public void ChangeStatus(object NewStatus, Ralvaro.Model.Context Database)
        {
            foreach(var DealerServis in DealerServisCollection)
            {
                DealerServis.ChangeStatus(NewStatus, Database);
            }

            AddHistory("Stav reklamací hromadnì zmìnìn na '" + ((ServisDealerStatus)NewStatus).Value + "'", Database);
        }

        #endregion

        #endregion


        #region IExportable

        #region Method

        /// <summary>
        /// Maps an export key to a display string. The key is lowercased first, so "Date" and
        /// "date" match; an unknown key is returned unchanged, and a null key throws
        /// NullReferenceException at ToLower.
        /// </summary>
        public string GetAttribute(string name)
        {
            switch (name.ToLower())
            {
                case "id":
                    return Id.ToString();

                case "date":
                    // Uses the current culture's short date pattern ("d").
                    return Date.ToString("d");
                case "identifier":
                    return Identifier;
                case "note":
                    return Note;
                case "status":
                    // Picks one of two fixed labels from Final, so a bulk with no items gets the
                    // same label as one whose items are all final.
                    return Final ? "Uzavøená" : "Otevøená";


                case "barcode":
                    // Takes the code of the first unit of the first parcel; with no parcel, or a
                    // first parcel without units, it returns "barcode" itself, as the default case
                    // does.
                    return ParcelCollection.Any() && ParcelCollection.First().Units.Any() ? ParcelCollection.First().Units.First().Code : name;


                case "item_in_quantity":
                    return ProductInQuantity.ToString();
                case "item_out_quantity":
                    return ProductOutQuantity.ToString();
                case "item_in_price":
                    // Decimal totals use ToString with the current culture, so the decimal
                    // separator follows the machine's regional settings.
                    return ProductInPrice.ToString();
                case "item_out_price":
                    return ProductOutPrice.ToString();


                case "inv_company":
                    return InvCompany;
                case "inv_name":
                    return InvName;
                case "inv_surname":
                    return InvSurname;
                case "inv_street":
                    return InvStreet;
                case "inv_city":
                    return InvCity;
                case "inv_zip":
                    return InvZip;
                case "inv_country":
                    // Gives null when InvCountry is not set.
                    return InvCountry?.Name;

                case "post_company":
                    return PostCompany;
                case "post_name":
                    return PostName;
                case "post_surname":
                    return PostSurname;
                case "post_street":
                    return PostStreet;
                case "post_city":
                    return PostCity;
                case "post_zip":
                    return PostZip;
                case "post_country":
                    return PostCountry?.Name;

                case "phone":
                    return Phone;
                case "email":
                    return Email;


                default:
                    return name;
            }
        }


        /// <summary>
        /// Only "customer" resolves, in any letter case; any other name gives null rather than
        /// echoing the key as GetAttribute does.
        /// </summary>
        public object GetRelatedObject(string name)
        {
            switch (name.ToLower())
            {
                case "customer":
                    return Customer;


                default:
                    return null;
            }
        }


        /// <summary>
        /// For "items", builds a new list of the items that implement IExportable; OfType drops any
        /// that don't, and changes to the returned list don't touch DealerServisCollection. Other
        /// names give null.
        /// </summary>
        public List<IExportable> GetRelatedObjects(string name, Ralvaro.Model.Context context)
        {
            switch (name.ToLower())
            {
                case "items":
                    return DealerServisCollection.OfType<IExportable>().ToList();


                default:
                    return null;
            }
        }

        public object GetValue(string name)
        {
            throw new NotSupportedException();
        }

        #endregion

        #endregion


        #region ILoadable

        #region Method

        /// <summary>
        /// Only the "customer" type is handled, matched case-sensitively unlike the export keys;
        /// any other type is ignored. Entity must be a Customer, or the cast throws
        /// InvalidCastException.
        /// </summary>
        public void Load(string EntityType, object Entity, Ralvaro.Model.Context DB)
        {
            switch (EntityType)
            {
                case "customer":

                    var Source = (Customer)Entity;

                    Customer = Source;

                    // A shipping address counts as present when any of street, city or zip is
                    // non-empty; company, names and country alone don't count. E.g. a customer
                    // with only PostCompany filled gets the billing block copied into the shipping
                    // fields, and that PostCompany is not used.
                    var HasPostAddress = !string.IsNullOrEmpty(Source.PostStreet) || !string.IsNullOrEmpty(Source.PostCity) || !string.IsNullOrEmpty(Source.PostZip);

                    #region Billing 

                    InvCompany = Source.InvCompany;
                    InvName = Source.InvName;
                    InvSurname = Source.InvSurname;
                    InvStreet = Source.InvStreet;
                    InvCity = Source.InvCity;
                    InvZip = Source.InvZip;
                    InvCountry = Source.InvCountry;
                    #endregion

                    #region Shipment 

                    if (HasPostAddress)
                    {
                        PostCompany = Source.PostCompany;
                        PostName = Source.PostName;
                        PostSurname = Source.PostSurname;
                        PostStreet = Source.PostStreet;
                        PostCity = Source.PostCity;
                        PostZip = Source.PostZip;
                        PostCountry = Source.PostCountry;
                    }
                    else
                    {
                        // Without a shipping address, every shipping field, the country included,
                        // mirrors billing.
                        PostCompany = Source.InvCompany;
                        PostName = Source.InvName;
                        PostSurname = Source.InvSurname;
                        PostStreet = Source.InvStreet;
                        PostCity = Source.InvCity;
                        PostZip = Source.InvZip;
                        PostCountry = Source.InvCountry;
                    }

                    
                    #endregion
                    
                    Email = Source.Email;
                    // Only the customer's Phone1 is copied into the single Phone field.
                    Phone = Source.Phone1; 

                    // Ico and Dic are NotMapped, so these copies last only as long as this
                    // instance.
                    Ico = Source.Ico;
                    Dic = Source.Dic;

                    break;


                default:
                    break;
            }
        }

        #endregion

        #endregion
    }
}
