/*
 * Stores one bulk service case in servis_customer_bulk: a customer with invoice and postal
 * addresses, several CustomerServis child records and the parcels tied to them. The totals and the
 * Final flag are worked out again from CustomerServisCollection each time they are read, so they
 * always match the current children. GetAttribute, GetRelatedObject and GetRelatedObjects expose
 * the data by lower-case keys for export. Load fills the address and contact fields from a
 * Customer. ChangeStatus passes a new status to every child and then records one history entry for
 * the whole case.
 */
using Ralvaro.Model;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Linq;

namespace Ralvaro.Platform.Database
{
	[Table("servis_customer_bulk")]
	public class CustomerServisBulk : ServisCustomerBulkBase, ICustomer, IExportable, ILoadable, IParcel, IStatus
	{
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
		/// <summary>
		/// Nullable foreign key for the Customer navigation below, so a bulk case can exist with no
		/// linked customer.
		/// </summary>
		public int? IdCustomer { get; set; }
		[StringLength(2)]
		public string InvCountryCode { get; set; }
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
		[StringLength(2)]
		public string PostCountryCode { get; set; }
		[StringLength(20)]
		public string Phone { get; set; } = string.Empty;
		[DataType(DataType.EmailAddress)]
		[StringLength(100)]
		public string Email { get; set; } = string.Empty;
		[ForeignKey("IdCustomer")]
		public virtual Customer Customer { get; set; }
		[ForeignKey("InvCountryCode")]
		public virtual Country InvCountry { get; set; }
		/// <summary>
		/// Ico and Dic are not stored in the table; only Load sets them, so they are empty again
		/// after the entity is read back from the database.
		/// </summary>
		[NotMapped]
		public string Ico { get; set; }
		[NotMapped]
		public string Dic { get; set; }
		[ForeignKey("PostCountryCode")]
		public virtual Country PostCountry { get; set; }
		public virtual BindingList<CustomerServis> CustomerServisCollection { get; set; }
		public virtual BindingList<Parcel> ParcelCollection { get; set; }

		/// <summary>
		/// The collections are created here so that the totals, Final and GetAttribute work on a
		/// new instance without null checks.
		/// </summary>
		public CustomerServisBulk()
		{
			CustomerServisCollection = new BindingList<CustomerServis>();
			ParcelCollection = new BindingList<Parcel>();
		}

		/// <summary>
		/// All returns true for an empty sequence, so a bulk case with no children counts as final.
		/// </summary>
		public bool Final
		{
			get
			{
				return CustomerServisCollection.All((CustomerServis x) => x.Status.Final);
			}
		}

		public int ProductInQuantity
		{
			get
			{
				return CustomerServisCollection.Sum((CustomerServis x) => x.ProductInQuantityTotal);
			}
		}

		public int ProductOutQuantity
		{
			get
			{
				return CustomerServisCollection.Sum((CustomerServis x) => x.ProductOutQuantityTotal);
			}
		}

		/// <summary>
		/// Each child adds unit price times total quantity. For example, children at 10 × 2 and 5 ×
		/// 3 give 20 + 15 = 35. With no children the result is 0.
		/// </summary>
		public decimal ProductInPrice
		{
			get
			{
				return CustomerServisCollection.Sum((CustomerServis x) => x.ProductInPrice * x.ProductInQuantityTotal);
			}
		}

		public decimal ProductOutPrice
		{
			get
			{
				return CustomerServisCollection.Sum((CustomerServis x) => x.ProductOutPrice * x.ProductOutQuantityTotal);
			}
		}

		/// <summary>
		/// Each child's status changes first and the history entry comes last. If NewStatus is not
		/// a ServisCustomerStatus, the cast throws only after every child has already been changed.
		/// </summary>
		public void ChangeStatus(object NewStatus, Ralvaro.Model.Context Database)
		{
			foreach (CustomerServis customerServis in CustomerServisCollection)
			{
				customerServis.ChangeStatus(NewStatus, Database);
			}
			AddHistory("Stav reklamací hromadně změněn na '" + ((ServisCustomerStatus)NewStatus).Value + "'", Database);
		}

		public string GetAttribute(string name)
		{
			// Keys are matched without regard to case. A null name throws NullReferenceException.
			switch (name.ToLower())
			{
				case "id":
					return Id.ToString();
				case "identifier":
					return base.Identifier;
				case "date":
					// The "d" format gives the short date pattern of the current culture, so the
					// text differs between cultures.
					return base.Date.ToString("d");
				case "status":
					// The label comes from the aggregate Final, not from a status of the bulk case
					// itself.
					if (Final)
					{
						return "Uzavřená";
					}
					return "Otevřená";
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
					// InvCountry may be null when no invoice country code is set, and an empty
					// string is then returned.
					return InvCountry != null ? InvCountry.Name : string.Empty;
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
					return PostCountry != null ? PostCountry.Name : string.Empty;
				case "phone":
					return Phone;
				case "email":
					return Email;
				case "note":
					return base.Note;
				case "barcode":
					// The code uses the first unit of the first parcel. If there is no parcel or
					// no unit, the break falls through to the final return, which yields the text
					// "barcode".
					if (ParcelCollection.Any() && ParcelCollection.First().Units.Any())
					{
						return ParcelCollection.First().Units.First().Code;
					}
					break;
				case "item_in_quantity":
					return ProductInQuantity.ToString();
				case "item_out_quantity":
					return ProductOutQuantity.ToString();
				case "item_in_price":
					return ProductInPrice.ToString();
				case "item_out_price":
					return ProductOutPrice.ToString();
			}
			// A key that is not known is returned unchanged, so a template shows the key name
			// instead of failing.
			return name;
		}

		public object GetRelatedObject(string name)
		{
			// Only "customer" is recognised; any other name returns null.
			if (name.ToLower() == "customer")
			{
				return Customer;
			}
			return null;
		}

		public List<IExportable> GetRelatedObjects(string name, Ralvaro.Model.Context context)
		{
			if (name.ToLower() == "items")
			{
				// OfType keeps only the children that implement IExportable, and each call builds
				// a new list.
				return CustomerServisCollection.OfType<IExportable>().ToList();
			}
			return null;
		}

		public object GetValue(string name)
		{
			throw new System.NotSupportedException();
		}

		/// <summary>
		/// Only the "customer" entity type is acted on; any other type leaves the object unchanged.
		/// Entity must be a Customer, or the cast throws.
		/// </summary>
		public void Load(string EntityType, object Entity, Ralvaro.Model.Context DB)
		{
			if (EntityType == "customer")
			{
				Customer = (Customer)Entity;
				// Only postal street, city and zip are checked. A customer with just a postal
				// company or name counts as having no postal address and gets the invoice data
				// copied.
				bool hasPostAddress = !string.IsNullOrEmpty(((Customer)Entity).PostStreet) || !string.IsNullOrEmpty(((Customer)Entity).PostCity) || !string.IsNullOrEmpty(((Customer)Entity).PostZip);
				InvCompany = ((Customer)Entity).InvCompany;
				InvName = ((Customer)Entity).InvName;
				InvSurname = ((Customer)Entity).InvSurname;
				InvStreet = ((Customer)Entity).InvStreet;
				InvCity = ((Customer)Entity).InvCity;
				InvZip = ((Customer)Entity).InvZip;
				InvCountry = ((Customer)Entity).InvCountry;
				if (hasPostAddress)
				{
					PostCompany = ((Customer)Entity).PostCompany;
					PostName = ((Customer)Entity).PostName;
					PostSurname = ((Customer)Entity).PostSurname;
					PostStreet = ((Customer)Entity).PostStreet;
					PostCity = ((Customer)Entity).PostCity;
					PostZip = ((Customer)Entity).PostZip;
					PostCountry = ((Customer)Entity).PostCountry;
				}
				else
				{
					PostCompany = ((Customer)Entity).InvCompany;
					PostName = ((Customer)Entity).InvName;
					PostSurname = ((Customer)Entity).InvSurname;
					PostStreet = ((Customer)Entity).InvStreet;
					PostCity = ((Customer)Entity).InvCity;
					PostZip = ((Customer)Entity).InvZip;
					PostCountry = ((Customer)Entity).InvCountry;
				}
				Email = ((Customer)Entity).Email;
				// The phone is taken from the customer's Phone1 only.
				Phone = ((Customer)Entity).Phone1;
				Ico = ((Customer)Entity).Ico;
				Dic = ((Customer)Entity).Dic;
			}
		}
	}
}
