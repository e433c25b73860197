/*
 * Resolves named template attributes against a Sell. Plain names go through a table of lambdas
 * built in the constructor. Parameterised names go through a second table whose functions filter
 * items by VAT rate. Names starting with "item_" that are not in the plain table are passed to a
 * SellItemAttributeReader for the first non-postage item. Most entries wrap a field, or a sum over
 * the item, parcel or payment collections, in a StringValue, DecimalValue, IntegerValue or
 * DateValue. Several return null when the underlying data is absent, so callers must handle a null
 * IValue.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Ralvaro.Model;
using Ralvaro.Platform.Database;
using System.Text.RegularExpressions;

namespace Ralvaro.Platform.Text.Resolve.AttributeReaders
{
	/// <summary>
	/// SellAttributeReader
	/// </summary>
	public class SellAttributeReader : IAttributeReader
	{
		/// <summary>
		/// DB
		/// </summary>
		private readonly Database.Context DB;

		/// <summary>
		/// Attributes
		/// </summary>
		private readonly IDictionary<string, Func<Sell, IValue>> Attributes;

		/// <summary>
		/// Functions
		/// </summary>
		private readonly IDictionary<string, Func<Sell, object[], IValue>> Functions;

		/// <summary>
		/// Constructor
		/// </summary>
		/// <param name="DB">Database connection</param>
		public SellAttributeReader(Database.Context DB)
		{
			// The context is used only to build the SellItemAttributeReader that handles "item_"
			// names.
			this.DB = DB;

			// Keys use the default case-sensitive comparer. "price" and "total" both map to
			// GetTotalValue, which includes postage, while "subtotal" skips postage items. "base"
			// and "vat" multiply per-unit amounts by Quantity and count items without SellItemVat
			// as zero, whereas the postage sums use QuantityWithoutConfiguration. Example: items
			// at 100 x2 plus postage 50 x1 give subtotal 200 and total 250.
			Attributes = new Dictionary<string, Func<Sell, IValue>> {
				{ "account", x => new Values.StringValue(x.Account) },
				{ "amounttopay", x => new Values.DecimalValue(x.AmountToPay) },
				{ "bank", x => new Values.StringValue(x.Bank) },
				{ "barcode", GetBarcodeValue },
				{ "base", x => new Values.DecimalValue(x.ItemCollection.Sum(i => (i.SellItemVat?.Base ?? decimal.Zero) * i.Quantity)) },
				{ "cash", x => new Values.DecimalValue(x.ParcelCollection.Sum(p => p.Cash)) },
				{ "country_phone_number", x => new Values.StringValue(PhoneNumber.Parse(x.Phone).CountryPhoneNumber) },
				{ "date", x => new Values.DateValue(x.DateCreated) },
				{ "delivery", GetDeliveryValue },
				{ "dic", x => new Values.StringValue(x.Dic) },
				{ "email", x => new Values.StringValue(x.Email) },
				{ "iban", GetIbanValue},
				{ "ico", x => new Values.StringValue(x.Ico) },
				{ "id", x => new Values.IntegerValue(x.Id) },
				{ "identifier", x => new Values.StringValue(x.Identifier) },
				{ "note", x => new Values.StringValue(x.Note) },
				{ "integration_aukro_item_id", x => GetIntegrationAukroItemId(x) },
				{
					"integration_packeta_delivery_point", x => {
						// Yields null rather than a value when no delivery point is set.
						return x.IntegrationPacketaDeliveryPoint == null ? null : new Values.IntegerValue(x.IntegrationPacketaDeliveryPoint.Value);
					}
				},
				{ "inv_company", x => new Values.StringValue(x.InvCompany) },
				{ "inv_name", x => new Values.StringValue(x.InvName) },
				{ "inv_surname", x => new Values.StringValue(x.InvSurname) },
				{ "inv_street", x => new Values.StringValue(x.InvStreet) },
				{ "inv_city", x => new Values.StringValue(x.InvCity) },
				{ "inv_zip", x => new Values.StringValue(x.InvZip) },
				{ "inv_country", x => new Values.StringValue(x.InvCountry?.Name ?? string.Empty) },
				{ "inv_full_name", x => new Values.StringValue(!string.IsNullOrEmpty(x.InvCompany) ? x.InvCompany : x.FullInvName) },
				{
					"inv_person_name", x => {
						// Unlike inv_full_name, which falls back from company to name, an empty or
						// null FullInvName yields null here.
						return string.IsNullOrEmpty(x.FullInvName) ? null : new Values.StringValue(x.FullInvName);
					}
				},
				{ "paid", x => new Values.DecimalValue(x.Paid) },
				{ "payment", x => new Values.StringValue(x.PaymentType.Value) },
				{ "phone", x => new Values.StringValue(x.Phone) },
				{ "post_company", x => new Values.StringValue(x.PostCompany) },
				{ "post_name", x => new Values.StringValue(x.PostName) },
				{ "post_surname", x => new Values.StringValue(x.PostSurname) },
				{ "post_street", x => new Values.StringValue(x.PostStreet) },
				{ "post_street_name", GetPostageStreetName },
				{ "post_house_number", GetPostHouseNumber },
				{ "post_city", x => new Values.StringValue(x.PostCity) },
				{ "post_zip", x => new Values.StringValue(x.PostZip) },
				{ "post_country", x => new Values.StringValue(x.PostCountry?.Name ?? string.Empty) },
				{ "post_full_name", x => new Values.StringValue(!string.IsNullOrEmpty(x.PostCompany) ? x.PostCompany : $"{ x.PostName } { x.PostSurname }".Trim()) },
				{
					"post_person_name", x => {
						// Name and surname are joined with a space and trimmed, so PostName "Jan"
						// with a null surname gives "Jan". If both are empty, the result is null.
						return string.IsNullOrEmpty($"{ x.PostName } { x.PostSurname }".Trim()) ? null : new Values.StringValue($"{ x.PostName } { x.PostSurname }".Trim());
					}
				},
				{ "post_address", x => GetPostageAddressValue(x) },
				{ "postage", x => new Values.DecimalValue(x.ItemCollection.Where(i => i.Type == SellItemType.Postage).Sum(i => i.Price * i.QuantityWithoutConfiguration)) },
				{ "postage_base", x => new Values.DecimalValue(x.ItemCollection.Where(i => i.Type == SellItemType.Postage).Sum(i => (i.SellItemVat?.Base ?? decimal.Zero) * i.QuantityWithoutConfiguration)) },
				{ "postage_vat", x => new Values.DecimalValue(x.ItemCollection.Where(i => i.Type == SellItemType.Postage).Sum(i => (i.SellItemVat?.Vat ?? decimal.Zero) * i.QuantityWithoutConfiguration)) },
				{ "price", GetTotalValue },
				{ "product_count", x => new Values.IntegerValue(x.ItemCollection.Count(i => i.Type == SellItemType.Trade || i.Type == SellItemType.Product)) },
				{ "product_delivery_date_range", GetProductDeliveryDateRangeValue },
				{ "product_delivery_time_range", GetProductDeliveryTimeRangeValue },
				{ "source_code", GetSourceCodeValue },
				{ "status", x => new Values.StringValue(x.Status.Value) },
				{ "subtotal", x => new Values.DecimalValue(x.ItemCollection.Where(i => i.Type != SellItemType.Postage).Sum(i => i.Quantity * i.Price)) },
				{ "total", GetTotalValue },
				{ "variab", x => new Values.StringValue(x.Variab) },
				{ "vat", x => new Values.DecimalValue(x.ItemCollection.Sum(i => (i.SellItemVat?.Vat ?? decimal.Zero) * i.Quantity)) }
			};

			// The keys repeat "base", "vat" and "total" from the attribute table. Which table
			// answers depends on which GetValue overload the caller uses.
			Functions = new Dictionary<string, Func<Sell, object[], IValue>> {
				{ "base", (x, y) => GetBaseValue(x, y) },
				{ "vat", (x, y) => GetVatValue(x, y) },
				{ "total", (x, y) => GetTotalValue(x, y) }
			};
		}

		/// <summary>
		/// Returns Attribute value
		/// </summary>
		/// <param name="entity">Entity object</param>
		/// <param name="name">Attribute name</param>
		/// <returns>Attribute value</returns>
		public IValue GetValue(object entity, string name)
		{
			// The attribute table is checked first, so a key here shadows any "item_" name of the
			// same spelling. The cast throws InvalidCastException when the entity is not a Sell.
			if (Attributes.ContainsKey(name)) return Attributes[name].Invoke((Sell)entity);

			// The prefix test ignores case, and the rest of the name is lowercased before it is
			// handed on. Example: "Item_Name" is looked up as "name". Only the first non-postage
			// item in collection order is used.
			if (name.ToLower().StartsWith("item_"))
			{
				SellItem item = ((Sell)entity).ItemCollection.Where(i => i.Type != SellItemType.Postage).FirstOrDefault();
				if (item != null)
				{
					// A new item reader is built on each call.
					SellItemAttributeReader SellItemAttributeReader = new SellItemAttributeReader(DB);
					return SellItemAttributeReader.GetValue(item, name.ToLower().Substring(5));
				}
			}

			// Reached for unknown names, and for "item_" names when the sell has no non-postage
			// item.
			return null;
		}

		/// <summary>
		/// Returns value of attribute of function with parameter
		/// </summary>
		/// <param name="entity">Entity object</param>
		/// <param name="name">Attribute name</param>
		/// <param name="parameters">Attribute parameters</param>
		/// <returns>Attribute value</returns>
		public IValue GetValue(object entity, string name, params object[] parameters)
		{
			// Parameters are passed on unchanged, and unknown function names give null.
			if (Functions.ContainsKey(name)) return Functions[name].Invoke((Sell)entity, parameters);
			return null;
		}

		/// <summary>
		/// Returns base value
		/// </summary>
		/// <param name="entity">Sell</param>
		/// <param name="parameters">Parameters</param>
		/// <returns>Base value</returns>
		private Values.DecimalValue GetBaseValue(Sell entity, object[] parameters)
		{
			// An empty array throws ArgumentNullException even though the array itself is not
			// null. Only the first parameter is read, and any others are ignored.
			if (!parameters.Any()) throw new ArgumentNullException(nameof(parameters));
			if (parameters.First() is Values.IntegerValue == false) throw new ArgumentException("Parameter is not Integer", nameof(parameters));

			// Sums Base × Quantity over items whose SellItemVat.Rate equals the integer, skipping
			// items without VAT data. Example: at rate 21, items with base 10 x3 and base 5 x1
			// give 35.
			return new Values.DecimalValue(entity.ItemCollection.Where(i => i.SellItemVat != null && i.SellItemVat.Rate == ((Values.IntegerValue)parameters.First()).Value).Sum(i => i.SellItemVat.Base * i.Quantity));
		}

		/// <summary>
		/// Gets Barcode value of parameter sell
		/// </summary>
		/// <param name="entity">Sell</param>
		/// <returns>Barcode value</returns>
		private Values.StringValue GetBarcodeValue(Sell entity)
		{
			// Uses the first unit of the first parcel only. It returns null when there are no
			// parcels or the first parcel has no units, even if later parcels have some.
			if (entity.ParcelCollection.Any() && entity.ParcelCollection.First().Units.Any())
			{
				return new Values.StringValue(entity.ParcelCollection.First().Units.First().Code);
			}

			return null;
		}

		/// <summary>
		/// Returns Delivery value
		/// </summary>
		/// <param name="entity">Sell</param>
		/// <returns>Delivery value</returns>
		private Values.StringValue GetDeliveryValue(Sell entity)
		{
			// A delivery type name wins. Otherwise the carrier title is used, with ": " and the
			// parcel type title appended when a parcel type exists. Null when neither a name nor a
			// carrier is set.
			if (entity.DeliveryType.Name != null)
			{
				return new Values.StringValue(entity.DeliveryType.Name);
			}
			else if (entity.DeliveryType.ParcelCarrier != null)
			{
				return entity.DeliveryType.ParcelType != null ? new Values.StringValue(entity.DeliveryType.ParcelCarrier.Title + ": " + entity.DeliveryType.ParcelType.Title) : new Values.StringValue(entity.DeliveryType.ParcelCarrier.Title);
			}

			return null;
		}

		/// <summary>
		/// Returns Iban
		/// </summary>
		/// <param name="Entity">Sell</param>
		/// <returns>Iban value</returns>
		private Values.StringValue GetIbanValue(Model.SellBase Entity)
		{
			// Null when the sell has no linked bank account.
			if (Entity.BankAccount != null) return new Values.StringValue(Entity.BankAccount.IBAN);

			return null;
		}

		/// <summary>
		/// Gets Maximal Product availability of sell
		/// </summary>
		/// <param name="entity">Sell</param>
		/// <returns>Product availability</returns>
		private ProductAvailability GetMaximalProductAvailability(Sell entity)
		{
			// Only items with both a product and a product availability take part.
			var availabilities = entity.ItemCollection.Where(x => x.Product != null && x.Product.ProductAvailability != null).Select(x => x.Product.ProductAvailability);

			// Picks the first availability whose MaximalDaysCount equals the largest one, so ties
			// go to the earliest item. Returns null when no item has an availability.
			return availabilities.Any() ? availabilities.First(x => x.MaximalDaysCount == availabilities.Max(y => y.MaximalDaysCount)) : null;
		}

		/// <summary>
		/// Gets product delivery date range value
		/// </summary>
		/// <param name="entity">Sell</param>
		/// <returns>Product delivery date range</returns>
		private Values.StringValue GetProductDeliveryDateRangeValue(Sell entity)
		{
			// The date range counts from the earliest payment, so a sell with no payments gives
			// null.
			Payment firstPayment = GetFirstPayment(entity);

			if (firstPayment != null)
			{
				ProductAvailability maximalProductAvailability = GetMaximalProductAvailability(entity);

				if (maximalProductAvailability != null)
				{
					// Both offsets come from the availability chosen for its largest
					// MaximalDaysCount. The minimum is therefore not the smallest MinimalDaysCount
					// across items. Example: a payment on the 10th with MinimalDaysCount 2 and
					// MaximalDaysCount 5 gives the 12th and the 15th joined by " - ", in the
					// current culture's short date format.
					return new Values.StringValue(firstPayment.Date.AddDays(maximalProductAvailability.MinimalDaysCount).ToShortDateString() + " - " + firstPayment.Date.AddDays(maximalProductAvailability.MaximalDaysCount).ToShortDateString());
				}
			}

			return null;
		}

		/// <summary>
		/// Gets first payment based on sell.
		/// </summary>
		/// <param name="entity">Sell</param>
		/// <returns>First payment</returns>
		private Payment GetFirstPayment(Sell entity)
		{
			// Union merges the sell's direct payments with the payments of all its invoices and
			// drops duplicates under Payment's equality.
			var payments = entity.PaymentCollection.Union(entity.InvoiceCollection.SelectMany(x => x.PaymentCollection));

			// Returns the first payment carrying the earliest date. On an empty sequence
			// FirstOrDefault never runs the predicate and returns null.
			return payments.FirstOrDefault(x => x.Date == payments.Min(y => y.Date));
		}

		/// <summary>
		/// Gets product delivery address value
		/// </summary>
		/// <param name="entity">Sell</param>
		/// <returns>Product delivery address</returns>
		private Values.StringValue GetPostageAddressValue(Sell entity)
		{
			// Only non-blank street, city and zip are kept and joined with ", ", e.g. "Main 5,
			// Town, 12345". If all are blank, the result is an empty string, not null.
			var parts = new List<string>();

			if (!string.IsNullOrWhiteSpace(entity.PostStreet))
				parts.Add(entity.PostStreet);

			if (!string.IsNullOrWhiteSpace(entity.PostCity))
				parts.Add(entity.PostCity);

			if (!string.IsNullOrWhiteSpace(entity.PostZip))
				parts.Add(entity.PostZip);

			return new Values.StringValue(string.Join(", ", parts));
		}

		/// <summary>
		/// Returns Postage street name
		/// </summary>
		/// <param name="sell">Sell</param>
		/// <returns>value</returns>
		private Values.StringValue GetPostageStreetName(Sell sell)
		{
			// The pattern matches a trailing house number: digits, an optional "/digits" part and
			// an optional letter A to C. The street name is the trimmed text before the match, so
			// "Long Street 12/3a" gives "Long Street". When there is no trailing number the result
			// is an empty string, not the whole street.
			Match result = Regex.Match(sell.PostStreet.Trim(), @"[0-9]+(/[0-9]+)?[AaBbCc]?$");
			return new Values.StringValue(result.Success ? sell.PostStreet.Trim().Remove(result.Index).Trim() : string.Empty);
		}

		/// <summary>
		/// Returns Postage house number
		/// </summary>
		/// <param name="sell">Sell</param>
		/// <returns>value</returns>
		private Values.StringValue GetPostHouseNumber(Sell sell)
		{
			// Uses the same pattern as GetPostageStreetName so the two values split one string
			// consistently. Example: "Long Street 12/3a" gives "12/3a". Change both patterns
			// together.
			Match result = Regex.Match(sell.PostStreet.Trim(), @"[0-9]+(/[0-9]+)?[AaBbCc]?$");
			return new Values.StringValue(result.Success ? result.Value : string.Empty);
		}

		/// <summary>
		/// Gets product delivery time range
		/// </summary>
		/// <param name="entity">Sell</param>
		/// <returns>Product delivery time range</returns>
		private Values.StringValue GetProductDeliveryTimeRangeValue(Sell entity)
		{
			// Returns the Title of the availability with the largest MaximalDaysCount. Unlike the
			// date range, it does not need any payment.
			ProductAvailability maximalProductAvailability = GetMaximalProductAvailability(entity);
			if (maximalProductAvailability != null)
			{
				return new Values.StringValue(maximalProductAvailability.Title);
			}

			return null;
		}

		/// <summary>
		/// Gets Total value of parameter sell
		/// </summary>
		/// <param name="entity">Sell</param>
		/// <returns>Total value</returns>
		private Values.DecimalValue GetTotalValue(Sell entity)
		{
			// Sums Quantity × Price over every item, postage included.
			return new Values.DecimalValue(entity.ItemCollection.Sum(x => x.Quantity * x.Price));
		}

		/// <summary>
		/// Gets Total value of parameter sell
		/// </summary>
		/// <param name="entity">Sell</param>
		/// <param name="parameters">Vat level</param>
		/// <returns>Total Value</returns>
		private Values.DecimalValue GetTotalValue(Sell entity, object[] parameters)
		{
			// Uses the same parameter checks as GetBaseValue. It sums gross Price × Quantity over
			// items at the given VAT rate, skipping items without VAT data.
			if (!parameters.Any()) throw new ArgumentNullException(nameof(parameters));
			if (parameters.First() is Values.IntegerValue == false) throw new ArgumentException("Parameter is not Integer", nameof(parameters));

			return new Values.DecimalValue(entity.ItemCollection.Where(i => i.SellItemVat != null && i.SellItemVat.Rate == ((Values.IntegerValue)parameters.First()).Value).Sum(i => i.Price * i.Quantity));
		}

		/// <summary>
		/// Gets Vat value of parameter sell
		/// </summary>
		/// <param name="entity">Sell</param>
		/// <param name="parameters">Vat level</param>
		/// <returns>Vat value</returns>
		private Values.DecimalValue GetVatValue(Sell entity, object[] parameters)
		{
			// Same checks as GetBaseValue, but sums per-unit Vat × Quantity for the given rate.
			if (!parameters.Any()) throw new ArgumentNullException(nameof(parameters));
			if (parameters.First() is Values.IntegerValue == false) throw new ArgumentException("Parameter is not Integer", nameof(parameters));

			return new Values.DecimalValue(entity.ItemCollection.Where(i => i.SellItemVat != null && i.SellItemVat.Rate == ((Values.IntegerValue)parameters.First()).Value).Sum(i => i.SellItemVat.Vat * i.Quantity));
		}

		/// <summary>
		/// Returns source code of entity
		/// </summary>
		/// <param name="entity">parameter sell</param>
		/// <returns>Source code</returns>
		private Values.StringValue GetSourceCodeValue(Sell entity)
		{
			// Shop order ids are joined with a bare comma, so ids 7 and 9 give "7,9". Null when
			// the sell has no linked orders.
			if (entity.IntegrationShopOrderCollection.Any())
			{
				return new Values.StringValue(string.Join(",", entity.IntegrationShopOrderCollection.Select(x => x.Id)));
			}

			return null;
		}

		/// <summary>
		/// Returns IntegrationAukroItemId
		/// </summary>
		/// <param name="x">Sell</param>
		/// <returns>IntegrationAukroItemId value</returns>
		private IValue GetIntegrationAukroItemId(Sell x)
		{
			// Takes the first Aukro deal found across items in item order. Null when no item has
			// any deal.
			long? ret = x.ItemCollection.SelectMany(i => i.IntegrationAukroDealCollection).FirstOrDefault()?.IntegrationAukroItemId;
			return ret == null ? null : new Values.IntegerValue((long)ret);
		}
	}
}
