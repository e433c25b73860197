/*
 * Holds one dealer service record, stored in the servis_dealer table, with the same address,
 * contact, country, parcel and customer links as the customer service record. Load accepts a
 * Customer, handled as in the customer record, or a CustomerServis, whose incoming product moves
 * to this record's outgoing product. GetAttribute formats named fields as strings and offers the
 * outgoing request and defect text, where the customer record offers the incoming ones. Ico and
 * Dic are not mapped, so they hold values only after a Load from a Customer on this instance.
 */
using Ralvaro.Model;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Linq;

namespace Ralvaro.Platform.Database
{
    /// <summary>
    /// The string properties hide their base members with new, add length limits and start as empty
    /// strings.
    /// </summary>
    [Table("servis_dealer")]
    public class DealerServis : ServisDealerBase, ICustomer, IExportable, ILoadable, IParcel
    {
        public int? IdBulk { get; set; }

        /// <summary>
        /// Nullable foreign key for Customer, so a dealer record may exist with no customer.
        /// </summary>
        public int? IdCustomer { get; set; }

        [StringLength(100)]
        public new string InvCompany { get; set; } = string.Empty;

        [StringLength(50)]
        public new string InvName { get; set; } = string.Empty;

        [StringLength(50)]
        public new string InvSurname { get; set; } = string.Empty;

        [StringLength(50)]
        public new string InvStreet { get; set; } = string.Empty;

        [StringLength(50)]
        public new string InvCity { get; set; } = string.Empty;

        [StringLength(5)]
        public new string InvZip { get; set; } = string.Empty;

        /// <summary>
        /// Two-character key resolved by InvCountry; PostCountryCode plays the same part for
        /// PostCountry.
        /// </summary>
        [StringLength(2)]
        public string? InvCountryCode { get; set; }

        [StringLength(100)]
        public new string PostCompany { get; set; } = string.Empty;

        [StringLength(50)]
        public new string PostName { get; set; } = string.Empty;

        [StringLength(50)]
        public new string PostSurname { get; set; } = string.Empty;

        [StringLength(50)]
        public new string PostStreet { get; set; } = string.Empty;

        [StringLength(50)]
        public new string PostCity { get; set; } = string.Empty;

        [StringLength(5)]
        public new string PostZip { get; set; } = string.Empty;

        [StringLength(2)]
        public string? PostCountryCode { get; set; }

        [StringLength(20)]
        public new string Phone { get; set; } = string.Empty;

        [StringLength(100)]
        [DataType(DataType.EmailAddress)]
        public new string Email { get; set; } = string.Empty;

        /// <summary>
        /// Not mapped to a column, so it does not survive a round trip through the database.
        /// </summary>
        [NotMapped]
        public string? Ico { get; set; }

        [NotMapped]
        public string? Dic { get; set; }

        #region Reference
        [ForeignKey("IdCustomer")]
        public virtual Customer? Customer { get; set; }

        [ForeignKey("InvCountryCode")]
        public virtual Country InvCountry { get; set; }

        [ForeignKey("PostCountryCode")]
        public virtual Country PostCountry { get; set; }

        public virtual DealerServisBulk DealerServisBulk { get; set; }

        public virtual BindingList<Parcel> ParcelCollection { get; set; }
        #endregion

        #region Constructor
        /// <summary>
        /// An empty ParcelCollection lets GetAttribute test for parcels on a new record without a
        /// null check.
        /// </summary>
        public DealerServis()
        {
            ParcelCollection = new BindingList<Parcel>();
        }
        #endregion 

        /// <summary>
        /// Matches the name case-insensitively and returns its text; an unknown name, or a barcode
        /// with no parcel units, returns the name as passed.
        /// </summary>
        public string? GetAttribute(string name)
        {
            switch (name.ToLower())
            {
                case "solution": return this.Solution;
                case "identifier": return this.Identifier;
                case "inv_company": return this.InvCompany;
                case "inv_name": return this.InvName;
                case "inv_surname": return this.InvSurname;
                case "inv_street": return this.InvStreet;
                case "inv_city": return this.InvCity;
                case "inv_zip": return this.InvZip;
                // Reads Name through the navigation property, and gives null when InvCountry is not set.
                case "inv_country": return this.InvCountry?.Name;
                case "post_company": return this.PostCompany;
                case "post_name": return this.PostName;
                case "post_surname": return this.PostSurname;
                case "post_street": return this.PostStreet;
                case "post_city": return this.PostCity;
                case "post_zip": return this.PostZip;
                case "post_country": return this.PostCountry?.Name;
                case "phone": return this.Phone;
                case "email": return this.Email;
                case "item_in_title": return this.ProductInTitle;
                // The f2 format gives two decimals in the current culture, so 7 becomes "7.00".
                case "item_in_price": return this.ProductInPrice.ToString("f2");
                case "item_in_quantity": return this.ProductInQuantityTotal.ToString();
                case "item_in_date": return this.ProductInDate.ToString("d");
                // The product of price and total quantity has no format string, so its decimals
                // are not fixed as they are for the price.
                case "item_in_sum": return (this.ProductInPrice * this.ProductInQuantityTotal).ToString();
                case "item_out_request": return this.ProductOutRequest;
                case "item_out_title": return this.ProductOutTitle;
                case "item_out_price": return this.ProductOutPrice.ToString("f2");
                case "item_out_date": return this.ProductOutDate.ToString("d");
                case "item_out_quantity": return this.ProductOutQuantityTotal.ToString();
                case "item_out_sum": return (this.ProductOutPrice * this.ProductOutQuantityTotal).ToString();
                case "item_out_defect": return this.ProductOutDefect;
                // Only the first unit of the first parcel is read. If either is missing, control
                // breaks out of the switch and returns the text "barcode".
                case "barcode": if (this.ParcelCollection.Any() && this.ParcelCollection.First().Units.Any()) { return this.ParcelCollection.First().Units.First().Code; } break;
                case "id": return this.Id.ToString();
                case "status": return this.Status.Value;
                case "note": return this.Note;
            }

            return name;
        }

        /// <summary>
        /// Gives the linked Customer for "customer" in any case, and null for any other name.
        /// </summary>
        public object? GetRelatedObject(string name)
        {
            if (name.ToLower() == "customer") return this.Customer;
            return null;
        }

        /// <summary>
        /// Returns null for every name.
        /// </summary>
        public List<IExportable>? GetRelatedObjects(string name, Ralvaro.Model.Context context)
        {
            return null;
        }

        /// <summary>
        /// Any call throws NotSupportedException.
        /// </summary>
        public object GetValue(string name)
        {
            throw new System.NotSupportedException();
        }

        /// <summary>
        /// Compares EntityType case-sensitively. "customer" copies addresses and contact data,
        /// "servis_customer" takes over the incoming product of a customer service record, and any
        /// other value changes nothing. If Entity does not match the named type, the cast throws
        /// InvalidCastException. DB is not used.
        /// </summary>
        public void Load(string EntityType, object Entity, Ralvaro.Model.Context DB)
        {
            if (EntityType == "customer")
            {
                this.Customer = (Customer)Entity;

                // The postal address counts as present only when street, city or zip is non-empty.
                bool hasPostAddress = (!string.IsNullOrEmpty(((Customer)Entity).PostStreet) || !string.IsNullOrEmpty(((Customer)Entity).PostCity) || !string.IsNullOrEmpty(((Customer)Entity).PostZip));

                this.InvCompany = ((Customer)Entity).InvCompany;
                this.InvName = ((Customer)Entity).InvName;
                this.InvSurname = ((Customer)Entity).InvSurname;
                this.InvStreet = ((Customer)Entity).InvStreet;
                this.InvCity = ((Customer)Entity).InvCity;
                this.InvZip = ((Customer)Entity).InvZip;
                this.InvCountry = ((Customer)Entity).InvCountry;

                if (hasPostAddress)
                {
                    this.PostCompany = ((Customer)Entity).PostCompany;
                    this.PostName = ((Customer)Entity).PostName;
                    this.PostSurname = ((Customer)Entity).PostSurname;
                    this.PostStreet = ((Customer)Entity).PostStreet;
                    this.PostCity = ((Customer)Entity).PostCity;
                    this.PostZip = ((Customer)Entity).PostZip;
                    this.PostCountry = ((Customer)Entity).PostCountry;
                }
                else
                {
                    // With no postal street, city or zip, the invoice address fills the postal
                    // fields.
                    this.PostCompany = ((Customer)Entity).InvCompany;
                    this.PostName = ((Customer)Entity).InvName;
                    this.PostSurname = ((Customer)Entity).InvSurname;
                    this.PostStreet = ((Customer)Entity).InvStreet;
                    this.PostCity = ((Customer)Entity).InvCity;
                    this.PostZip = ((Customer)Entity).InvZip;
                    this.PostCountry = ((Customer)Entity).InvCountry;
                }

                this.Email = ((Customer)Entity).Email;
                this.Phone = ((Customer)Entity).Phone1;
                // Ico and Dic are copied only from a Customer.
                this.Ico = ((Customer)Entity).Ico;
                this.Dic = ((Customer)Entity).Dic;
            }
            else if(EntityType == "servis_customer")
            {
                // Each incoming product field of the customer record goes to the matching outgoing
                // field here, so the item received from the customer becomes the item sent to the
                // dealer.
                this.OutgoingProduct = ((CustomerServis)Entity).IncomingProduct;
                this.IdProductOut = ((CustomerServis)Entity).IdProductIn;
                this.ProductOutTitle = ((CustomerServis)Entity).ProductInTitle;
                this.ProductOutQuantity = ((CustomerServis)Entity).ProductInQuantity;
                this.ProductOutPrice = ((CustomerServis)Entity).ProductInPrice;
                this.ProductOutDate = ((CustomerServis)Entity).ProductInDate;
                this.ProductOutDefect = ((CustomerServis)Entity).ProductInDefect;
                this.ProductOutRequest = ((CustomerServis)Entity).ProductInRequest;

                // Adds a copy of each incoming serial usage of the source to
                // ProductSerialUsageOut. Entries already in that list stay, so the new ones are
                // appended after them.
                foreach(ProductSerialUsageBase item in ((CustomerServis)Entity).ProductSerialUsageIn)
                {
                    this.ProductSerialUsageOut.Add(item.Copy());
                }

                // Runs on this dealer record, not on the source, and only after all outgoing
                // fields have been filled.
                this.ClearIncomingItem();
            }
        }
    }
}
