/*
 * Holds one customer service record, stored in the servis_customer table, with its invoice and
 * postal addresses, contact data and links to a customer, two countries, a bulk record and
 * parcels. Load fills the address and contact fields from a Customer or a Sell object, and for a
 * Customer it falls back to the invoice address when no postal address is given. GetAttribute then
 * turns named fields into strings, and GetRelatedObject gives the linked Customer. Ico and Dic
 * live only in memory, so they carry values only after a Load from a Customer on the same
 * instance.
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
    /// Each string property marked new hides the base member of the same name, adds a length limit
    /// and starts as an empty string on a new instance, so a fresh record has no null text fields
    /// until Load copies nulls in.
    /// </summary>
    [Table("servis_customer")]
    public class CustomerServis : ServisCustomerBase, ICustomer, IExportable, ILoadable, IParcel
    {
        public int? IdBulk { get; set; }

        /// <summary>
        /// Nullable key behind the Customer navigation property, so a record can be saved with no
        /// customer.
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

        /// <summary>
        /// Zip fields hold at most five characters, while company holds 100 and most other text
        /// fields hold 50.
        /// </summary>
        [StringLength(5)]
        public new string InvZip { get; set; } = string.Empty;

        /// <summary>
        /// Two-character key that the InvCountry navigation property resolves through its
        /// ForeignKey attribute.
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
        /// Not mapped to a column, so the value is lost once the object is reloaded from the
        /// database.
        /// </summary>
        [NotMapped]
        public string? Ico { get; set; }

        [NotMapped]
        public string? Dic { get; set; }

        #region Reference
        [ForeignKey("IdCustomer")]
        public Customer? Customer { get; set; }

        [ForeignKey("InvCountryCode")]
        public virtual Country InvCountry { get; set; }

        [ForeignKey("PostCountryCode")]
        public virtual Country PostCountry { get; set; }

        public CustomerServisBulk CustomerServisBulk { get; set; }

        public virtual BindingList<Parcel> ParcelCollection { get; set; }
        #endregion

        #region Constructor
        /// <summary>
        /// Starts ParcelCollection empty so the barcode lookup in GetAttribute can call Any() on a
        /// new record without a null check.
        /// </summary>
        public CustomerServis()
        {
            ParcelCollection = new BindingList<Parcel>();
        }
        #endregion

        /// <summary>
        /// Maps a field name, matched case-insensitively, to its text value. Names it does not know
        /// come back unchanged, so "Foo" yields "Foo".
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
                // The f2 format always gives two decimals in the current culture, so a price of
                // 12.5 becomes "12.50".
                case "item_in_price": return this.ProductInPrice.ToString("f2");
                case "item_in_quantity": return this.ProductInQuantityTotal.ToString();
                // The d format gives the short date pattern of the current culture.
                case "item_in_date": return this.ProductInDate.ToString("d");
                case "item_in_date_buy": return this.ProductInDateBuy.ToString("d");
                case "item_in_request": return this.ProductInRequest;
                case "item_in_defect": return this.ProductInDefect;
                // Multiplies price by total quantity and formats the result with no format string,
                // so it need not show the two decimals that item_in_price shows.
                case "item_in_sum": return (this.ProductInPrice * this.ProductInQuantityTotal).ToString();
                case "item_out_title": return this.ProductOutTitle;
                case "item_out_price": return this.ProductOutPrice.ToString("f2");
                case "item_out_date": return this.ProductOutDate.ToString("d");
                case "item_out_quantity": return this.ProductOutQuantityTotal.ToString();
                case "item_out_sum": return (this.ProductOutPrice * this.ProductOutQuantityTotal).ToString();
                // Reads the code of the first unit in the first parcel. With no parcel, or a first
                // parcel with no units, the case breaks and falls through to the return below,
                // giving the text "barcode" itself.
                case "barcode": if (this.ParcelCollection.Any() && this.ParcelCollection.First().Units.Any()) { return this.ParcelCollection.First().Units.First().Code; } break;
                case "id": return this.Id.ToString();
                case "status": return this.Status.Value;
                case "note": return this.Note;
            }

            // Returns the caller's original spelling, not the lowercased form used for matching.
            return name;
        }

        /// <summary>
        /// Only "customer", in any letter case, is recognised; every other name yields null.
        /// </summary>
        public object? GetRelatedObject(string Name)
        {
            if (Name.ToLower() == "customer") return this.Customer;
            return null;
        }

        /// <summary>
        /// Always returns null, whatever name is asked for.
        /// </summary>
        public List<IExportable>? GetRelatedObjects(string name, Ralvaro.Model.Context context)
        {
            return null;
        }

        /// <summary>
        /// Any call throws NotSupportedException, so callers must read fields through GetAttribute.
        /// </summary>
        public object GetValue(string name)
        {
            throw new System.NotSupportedException();
        }

        /// <summary>
        /// Copies data from Entity according to EntityType. The type string is compared
        /// case-sensitively here, unlike the names in GetAttribute, and any value other than
        /// "customer" or "sell" leaves the record unchanged. If Entity is not of the type that
        /// EntityType names, the cast throws InvalidCastException. DB is not read.
        /// </summary>
        public void Load(string EntityType, object Entity, Ralvaro.Model.Context DB)
        {
            if (EntityType == "customer")
            {
                this.Customer = (Customer)Entity;

                // Only street, city and zip decide this; a customer with just a postal company or
                // name set still counts as having no postal address.
                bool hasPostAddress = (!string.IsNullOrEmpty(((Customer)Entity).PostStreet) || !string.IsNullOrEmpty(((Customer)Entity).PostCity) || !string.IsNullOrEmpty(((Customer)Entity).PostZip));

                this.InvCompany = ((Customer)Entity).InvCompany;
                this.InvName = ((Customer)Entity).InvName;
                this.InvSurname = ((Customer)Entity).InvSurname;
                this.InvStreet = ((Customer)Entity).InvStreet;
                this.InvCity = ((Customer)Entity).InvCity;
                this.InvZip = ((Customer)Entity).InvZip;
                this.InvCountry = ((Customer)Entity).InvCountry;

                // With a postal address, all seven postal fields come from the customer's postal
                // fields, including the empty ones among them.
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
                    // With no postal address, the invoice address is copied into the postal
                    // fields, so both addresses on the record match.
                    this.PostCompany = ((Customer)Entity).InvCompany;
                    this.PostName = ((Customer)Entity).InvName;
                    this.PostSurname = ((Customer)Entity).InvSurname;
                    this.PostStreet = ((Customer)Entity).InvStreet;
                    this.PostCity = ((Customer)Entity).InvCity;
                    this.PostZip = ((Customer)Entity).InvZip;
                    this.PostCountry = ((Customer)Entity).InvCountry;
                }

                this.Email = ((Customer)Entity).Email;
                // The phone comes from the customer's Phone1.
                this.Phone = ((Customer)Entity).Phone1;
                // Ico and Dic are filled only on this branch; the sell branch leaves them as they
                // were.
                this.Ico = ((Customer)Entity).Ico;
                this.Dic = ((Customer)Entity).Dic;
            }
            else if (EntityType == "sell")
            {
                // Takes both addresses from the sale as they are, with no fallback from invoice to
                // postal address, and also takes the customer linked to the sale.
                this.Customer = ((Sell)Entity).Customer;

                this.InvCompany = ((Sell)Entity).InvCompany;
                this.InvName = ((Sell)Entity).InvName;
                this.InvSurname = ((Sell)Entity).InvSurname;
                this.InvStreet = ((Sell)Entity).InvStreet;
                this.InvCity = ((Sell)Entity).InvCity;
                this.InvZip = ((Sell)Entity).InvZip;
                this.InvCountry = ((Sell)Entity).InvCountry;
                this.PostCompany = ((Sell)Entity).PostCompany;
                this.PostName = ((Sell)Entity).PostName;
                this.PostSurname = ((Sell)Entity).PostSurname;
                this.PostStreet = ((Sell)Entity).PostStreet;
                this.PostCity = ((Sell)Entity).PostCity;
                this.PostZip = ((Sell)Entity).PostZip;
                this.PostCountry = ((Sell)Entity).PostCountry;
                this.Email = ((Sell)Entity).Email;
                this.Phone = ((Sell)Entity).Phone;
            }
        }
    }
}
