/*
 * Resolves named template values for an invoice, either as plain attributes or as functions that
 * take a parameter list. An attribute lookup tries three sources in order: a name starting with
 * item_ goes to the item reader for the first invoice item, then the invoice's own attribute table
 * is checked, then the reader for the invoice's sell record. If all three miss, the result is
 * null. Totals are summed from the invoice items on every request. The parameterised base, vat and
 * total functions pass a byte taken from the first parameter to InvoiceHelper.
 */
using Ralvaro.Model;
using Ralvaro.Platform.Database;
using Ralvaro.Platform.Database.Factories;
using Ralvaro.Platform.Database.Helpers;
using Ralvaro.Platform.Text.Resolve.Values;
using System;
using System.Collections.Generic;
using System.Linq;

namespace Ralvaro.Platform.Text.Resolve.AttributeReaders
{
	internal class InvoiceAttributeReader
		: IAttributeReader
	{
		/// <summary>
		/// The Entity Framework system context
		/// </summary>
		private readonly Ralvaro.Model.Context DB;

		/// <summary>
		/// The different attributes
		/// </summary>
		private readonly IDictionary<string, System.Func<Database.Invoice, IValue>> Attributes;

		/// <summary>
		/// The different functions
		/// </summary>
		private readonly IDictionary<string, System.Func<Database.Invoice, object[], IValue>> Functions;

		/// <summary>
		/// The number factory
		/// </summary>
		private readonly InvoiceNumberFactory NumberFactory = new InvoiceNumberFactory();

		/// <summary>
		/// Child readers built in the constructor on the same context. Names with the item_ prefix
		/// go to the first reader, and names unknown here fall back to the second.
		/// </summary>
		private readonly InvoiceItemAttributeReader InvoiceItemAttributeReader;
		private readonly SellAttributeReader SellAttributeReader;

		/// <summary>
		/// Initializes a new instance of the <see cref="InvoiceAttributeReader" /> class.
		/// </summary>
		/// <param name="DB">The Entity Framework system context.</param>
		public InvoiceAttributeReader(Database.Context DB)
		{
			this.DB = DB;

			// Each entry builds a new value object per call, so results are recomputed from the
			// current item collection. Items without an InvoiceItemVat record add 0 to base and
			// vat. For example, an item with Base 10 and Quantity 3 adds 30 to base.
			this.Attributes = new Dictionary<string, System.Func<Database.Invoice, IValue>>
			{
				{
					"base", x =>
					{
						return new DecimalValue(x.ItemCollection.Sum(i => (i.InvoiceItemVat != null ? i.InvoiceItemVat.Base : 0) * i.Quantity));
					}
				},
				{
					"city", x => new StringValue(x.City)
				},
				{
					"company", x => new StringValue(x.Company)
				},
				{
					"country", x => new StringValue(x.Country?.Name ?? string.Empty)
				},
				{
					"date_created", x => new DateValue(x.DateCreated)
				},
				{
					"date_due", x => new DateValue(x.DateDue)
				},
				{
					"date_taxed", x => new DateValue(x.DateTaxed)
				},
				{
					"dic", x => new StringValue(x.Dic)
				},
				{
					"ico", x => new StringValue(x.Ico)
				},
				{
					"name", x => new StringValue(x.Name)
				},
				{
					"note", x => new StringValue(x.Note)
				},
				{
					"number", GetNumberValue
				},
				{
					"postage", GetPostageValue
				},
				{
					"postage_base", x =>
					{
						// Because && binds tighter than ||, an item counts as postage when its
						// sell item has type Postage or when its title equals the literal, even if
						// it has no sell item. postage_vat and GetPostageValue use the same
						// filter.
						return new DecimalValue(x.ItemCollection.Where(
							i=> i.SellItem != null && i.SellItem.Type == SellItemType.Postage || i.Title == "Poštovné").Sum(i => (i.InvoiceItemVat != null ? i.InvoiceItemVat.Base : 0) * i.Quantity));
					}
				},
				{
					"postage_vat", x =>
					{
						return new DecimalValue(x.ItemCollection.Where(
							i=> i.SellItem != null && i.SellItem.Type == SellItemType.Postage || i.Title == "Poštovné").Sum(i => (i.InvoiceItemVat != null ? i.InvoiceItemVat.Vat : 0) * i.Quantity));
					}
				},
				{
					"price", GetTotalValue
				},
				{
					"street", x => new StringValue(x.Street)
				},
				{
					"subtotal", GetSubTotalValue
				},
				{
					"surname", x => new StringValue(x.Surname)
				},
				{
					"total", GetTotalValue
				},
				{
					"vat", x =>
					{
						return new DecimalValue(x.ItemCollection.Sum(i => (i.InvoiceItemVat != null ? i.InvoiceItemVat.Vat : 0) * i.Quantity));
					}
				},
                {
                    "zip", x => new StringValue(x.Zip)
                }
			};

			this.Functions = new Dictionary<string, System.Func<Database.Invoice, object[], IValue>>
			{
				{
					"base", (x, y) => GetBaseValue(x, y)
				},
				{
					"vat", (x, y) => GetVatValue(x, y)
				},
				{
					"total", (x, y) => GetTotalValue(x, y)
				}
			};

			this.InvoiceItemAttributeReader = new InvoiceItemAttributeReader(DB);
			this.SellAttributeReader = new SellAttributeReader(DB);
		}

		/// <summary>
		/// Gets the value of the attribute.
		/// </summary>
		/// <param name="entity">The entity.</param>
		/// <param name="name">The name of the attribute.</param>
		/// <returns>The value.</returns>
		public IValue GetValue(object entity, string name)
		{
			// The prefix test and the stripped remainder are lowercased, but the later attribute
			// lookup is case sensitive. With an item_ name and no items, the lookup falls through
			// to the invoice attributes and then to the sell reader. On a two-item invoice, item_
			// names read the first item only.
			if (name.ToLower().StartsWith("item_") && ((Invoice)entity).ItemCollection.Any())
			{
				return this.InvoiceItemAttributeReader.GetValue(((Invoice)entity).ItemCollection.First(), name.ToLower().Substring(5));
			}

			if (Attributes.ContainsKey(name))
			{
				return Attributes[name](((Invoice)entity));
			}

			// Names unknown to the invoice are passed unchanged to the sell reader, and its
			// result, which may be null, is returned as is.
			if (((Invoice)entity).Sell != null)
			{
				return this.SellAttributeReader.GetValue(((Invoice)entity).Sell, name);
			}

			return null;
		}

		/// <summary>
		/// Gets the value of the function.
		/// </summary>
		/// <param name="entity">The entity.</param>
		/// <param name="name">The name of the function.</param>
		/// <param name="parameters">The function parameters.</param>
		/// <returns>The value from the function.</returns>
		public IValue GetValue(object entity, string name, params object[] parameters)
		{
			if (Functions.ContainsKey(name))
			{
				// The entity is cast to Invoice only after the name matches, so an unknown name
				// returns null without checking the entity's type.
				return Functions[name].Invoke((Invoice)entity, parameters);
			}

			return null;
		}

		/// <summary>
		/// Gets the value from the function Base
		/// </summary>
		/// <param name="entity">The entity.</param>
		/// <param name="parameters">The parameters.</param>
		/// <returns>The decimal value.</returns>
		/// <exception cref="System.ArgumentNullException">parameters</exception>
		/// <exception cref="System.ArgumentException">Parameter is not Integer</exception>
		private DecimalValue GetBaseValue(Invoice entity, params object[] parameters)
		{
			// Parameters must be non-empty, and the first one must be an IntegerValue; any further
			// parameters are ignored. Convert.ToByte throws OverflowException for values outside 0
			// to 255.
			if (!parameters.Any())
			{
				throw new System.ArgumentNullException(nameof(parameters));
			}

			if (!(parameters.First() is IntegerValue))
			{
				throw new System.ArgumentException(@"Parameter is not Integer", nameof(parameters));
			}

			return new DecimalValue(InvoiceHelper.GetBaseValue(entity, System.Convert.ToByte((parameters.First() as IntegerValue).Value)));
		}

		private StringValue GetNumberValue(Invoice Entity)
		{
			return new StringValue(this.NumberFactory.Create(Entity));
		}

		private DecimalValue GetPostageValue(Invoice Entity)
		{
			// Postage here is Quantity times Price, the item's gross price, unlike postage_base,
			// which uses the Base from the VAT record.
			return new DecimalValue(Entity.ItemCollection.Where(i => i.SellItem != null && i.SellItem.Type == SellItemType.Postage || i.Title == "Poštovné").Sum(x => x.Quantity * x.Price));
		}

		private DecimalValue GetSubTotalValue(Invoice Entity)
		{
			// Subtotal is total minus postage. For items 2 × 100 and a postage item 1 × 50, the
			// total is 250, postage is 50 and the subtotal is 200. GetTotalValue returns a new
			// object, so changing it in place affects nothing else.
			var value = this.GetTotalValue(Entity);
			value.Value = value.Value - this.GetPostageValue(Entity).Value;

			return value;
		}

		private DecimalValue GetTotalValue(Invoice Entity)
		{
			return new DecimalValue(Entity.ItemCollection.Sum(x => x.Quantity * x.Price));
		}

		/// <summary>
		/// Follows the same parameter rules as GetBaseValue: an empty array, a non-integer first
		/// parameter or a value outside the byte range each throws.
		/// </summary>
		private DecimalValue GetTotalValue(Invoice entity, params object[] parameters)
		{
			if (!parameters.Any())
			{
				throw new System.ArgumentNullException(nameof(parameters));
			}

			if (!(parameters.First() is IntegerValue))
			{
				throw new System.ArgumentException(@"Parameter is not Integer", nameof(parameters));
			}

			return new DecimalValue(InvoiceHelper.GetTotalValue(entity, System.Convert.ToByte((parameters.First() as IntegerValue).Value)));
		}

		private DecimalValue GetVatValue(Invoice entity, params object[] parameters)
		{
			if (!parameters.Any())
			{
				throw new System.ArgumentNullException(nameof(parameters));
			}

			if (!(parameters.First() is IntegerValue))
			{
				throw new System.ArgumentException(@"Parameter is not Integer", nameof(parameters));
			}

			return new DecimalValue(InvoiceHelper.GetVatValue(entity, System.Convert.ToByte((parameters.First() as IntegerValue).Value)));
		}
	}
}
