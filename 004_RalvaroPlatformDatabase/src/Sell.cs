/*
 * Maps an order with its billing and postal addresses, items, payments, invoices and messages, and
 * derives money figures from them. Price sums quantity times price over the items. Paid adds
 * direct payments to payments recorded on the order's invoices, and AmountToPay is the difference
 * between the two. Load fills the order from a customer, and ChangeStatus sets the status and
 * records a history entry through the base class.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Linq;

using Ralvaro.Model;

namespace Ralvaro.Platform.Database {
	[Table("sell")]
	public class Sell : SellBase, ICustomer, ILoadable, IParcel, IStatus {

		public short IdStatus { get; set; }

		public short IdPayment { get; set; }

		public short DeliveryTypeId { get; set; }

		public int? IdCustomer { get; set; }

		public int? IntegrationPacketaDeliveryPoint { get; set; }

		/// <summary>
		/// Set to local time when the object is built; nothing in this class updates it afterwards.
		/// </summary>
		public DateTime DateChanged { get; set; } = DateTime.Now;

		[ForeignKey("CurrencyCode")]
		public virtual Currency Currency { get; set; }

		public string CurrencyCode { get; set; } = "CZK";

		public virtual Customer Customer { get; set; }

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

		[StringLength(11)]
		public string Ico { get; set; } = string.Empty;

		[StringLength(20)]
		public string Dic { get; set; } = string.Empty;

		/// <summary>
		/// Both country codes default to the Czech Republic and act as foreign keys for the country
		/// navigations.
		/// </summary>
		[StringLength(2)]
		public string PostCountryCode { get; set; } = CountryCode.CzechRepublic;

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

		[ForeignKey("IdPayment")]
		public virtual PaymentType PaymentType { get; set; }

		[StringLength(20)]
		public string Phone { get; set; } = string.Empty;

		[StringLength(100)]
		public string Email { get; set; } = string.Empty;

		[ForeignKey("InvCountryCode")]
		public virtual Country InvCountry { get; set; }

		[StringLength(2)]
		public string InvCountryCode { get; set; } = CountryCode.CzechRepublic;

		[ForeignKey("PostCountryCode")]
		public virtual Country PostCountry { get; set; }

		[ForeignKey("DeliveryTypeId")]
		public virtual DeliveryType DeliveryType { get; set; }

		[ForeignKey("IdStatus")]
		public virtual SellStatus Status { get; set; }

		public virtual HashSet<SellFlag> FlagCollection { get; set; }

		public virtual HashSet<Invoice> InvoiceCollection { get; set; }

		public virtual BindingList<SellItem> ItemCollection { get; set; }

		public virtual HashSet<Mail> MailCollection { get; set; }

		public virtual BindingList<Parcel> ParcelCollection { get; set; }

		public virtual HashSet<Payment> PaymentCollection { get; set; }

		public virtual HashSet<Sms> SmsCollection { get; set; }

		public virtual HashSet<IntegrationShopOrder> IntegrationShopOrderCollection { get; set; }

		/// <summary>
		/// Creating every collection up front lets Price, Paid and the other derived properties run
		/// on a new order.
		/// </summary>
		public Sell() {
			FlagCollection = new HashSet<SellFlag>();
			InvoiceCollection = new HashSet<Invoice>();
			ItemCollection = new BindingList<SellItem>();
			MailCollection = new HashSet<Mail>();
			ParcelCollection = new BindingList<Parcel>();
			PaymentCollection = new HashSet<Payment>();
			SmsCollection = new HashSet<Sms>();
			IntegrationShopOrderCollection = new HashSet<IntegrationShopOrder>();
		}

		public CustomerBase CustomerBase { get { return Customer; } }

		/// <summary>
		/// Takes the username of the first linked Aukro customer; null when there is no customer or
		/// no such link.
		/// </summary>
		public string ShopAukroLogin {
			get {
				return (Customer != null && Customer.IntegrationAukroCustomerCollection.Any()) ? Customer.IntegrationAukroCustomerCollection.First().Username : null;
			}
		}

		/// <summary>
		/// Always puts a space between the parts, so an empty surname leaves a trailing space.
		/// </summary>
		public string FullInvName {
			get { return $"{InvName} {InvSurname}"; }
		}

		/// <summary>
		/// For example, items 2 × 100 and 1 × 30 give 230; an empty order gives 0.
		/// </summary>
		public decimal Price {
			get {
				decimal price = 0;

				foreach (var item in ItemCollection) {
					price += item.Quantity * item.Price;
				}

				return price;
			}
		}

		/// <summary>
		/// For example, 100 paid directly plus 50 paid against an invoice gives 150.
		/// </summary>
		public decimal Paid {
			get { return PaymentCollection.Sum(x => x.Amount) + InvoiceCollection.Sum(x => x.PaymentCollection.Sum(y => y.Amount)); }
		}

		/// <summary>
		/// Goes negative when more has been paid than the items total.
		/// </summary>
		public decimal AmountToPay { get { return Price - Paid; } }

		/// <summary>
		/// Skips discount and postage lines; null when nothing else is on the order.
		/// </summary>
		public string FirstItemTitle { get { return ItemCollection.Where(x => x.Type != SellItemType.Discount && x.Type != SellItemType.Postage).Select(x => x.Title).FirstOrDefault(); } }

		/// <summary>
		/// True only when some item's product requires a deposit, the total is above zero and
		/// nothing has been paid. Items without a product are ignored. The single &amp; evaluates
		/// every operand.
		/// </summary>
		public bool HasMissingDeposit { get { return ItemCollection.Where(x => x.Product != null).Any(x => x.Product.DepositRequired) & Price > 0 & Paid == 0; } }

		/// <summary>
		/// Casts to SellStatus, so an argument of any other type throws; the history text includes
		/// the new status value.
		/// </summary>
		public void ChangeStatus(object newStatus, Ralvaro.Model.Context context) {
			Status = (SellStatus)newStatus;
			AddHistory("Stav objednávky změněn na '" + Status.Value + "'", context);
		}

		public override object GetRelatedObject(string name) {
			// Names match case-insensitively. The invoice cases return the first invoice whose
			// prefix has that type, or null. Unknown names go to the base class.
			switch (name.ToLower()) {
				case "customer":
					return Customer;
				case "first_payment":
					// Returns null when the order has no payments.
					return PaymentCollection.FirstOrDefault();
				case "invoice":
					return InvoiceCollection.FirstOrDefault(x => x.Prefix.Type == InvoiceType.Invoice);
				case "invoice_proforma":
					return InvoiceCollection.FirstOrDefault(x => x.Prefix.Type == InvoiceType.Proforma);
				case "invoice_tax":
					return InvoiceCollection.FirstOrDefault(x => x.Prefix.Type == InvoiceType.Tax);
				default:
					return base.GetRelatedObject(name);
			}
		}

		public void Load(string EntityType, object Entity, Ralvaro.Model.Context DB) {
			// Entity types other than "customer" are ignored.
			if (EntityType == "customer") {
				var customer = (Customer)Entity;

				Customer = customer;

				// The postal address counts as set when street, city or zip is non-empty;
				// otherwise the billing fields are copied into the postal ones. Country codes are
				// left unchanged.
				bool IsPost = ("" != customer.PostStreet + customer.PostCity + customer.PostZip);

				InvCompany = customer.InvCompany;
				InvName = customer.InvName;
				InvSurname = customer.InvSurname;
				InvStreet = customer.InvStreet;
				InvCity = customer.InvCity;
				InvZip = customer.InvZip;

				if (IsPost) {
					PostCompany = customer.PostCompany;
					PostName = customer.PostName;
					PostSurname = customer.PostSurname;
					PostStreet = customer.PostStreet;
					PostCity = customer.PostCity;
					PostZip = customer.PostZip;
				} else {
					PostCompany = customer.InvCompany;
					PostName = customer.InvName;
					PostSurname = customer.InvSurname;
					PostStreet = customer.InvStreet;
					PostCity = customer.InvCity;
					PostZip = customer.InvZip;
				}

				Email = customer.Email;
				Phone = customer.Phone1;
				Ico = customer.Ico;
				Dic = customer.Dic;
			}
		}

	}
}
