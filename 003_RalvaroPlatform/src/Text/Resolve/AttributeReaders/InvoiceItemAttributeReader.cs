/*
 * Resolves named attributes of an invoice item into typed values for text templates. Names in its
 * own table are answered from the item and its optional VAT record. Any other name is passed to a
 * SellItemAttributeReader for the item's linked sell item, when one exists. Unknown names, and any
 * call with parameters, yield null. The entity passed in is cast to InvoiceItem, so another type
 * throws InvalidCastException.
 */
using System.Collections.Generic;

namespace Ralvaro.Platform.Text.Resolve.AttributeReaders
{
	internal class InvoiceItemAttributeReader : IAttributeReader
	{
		readonly Ralvaro.Model.Context _context;

		/// <summary>
		/// Maps each lowercase attribute name to a function that builds its value from an
		/// InvoiceItem.
		/// </summary>
		readonly IDictionary<string, System.Func<Ralvaro.Platform.Database.InvoiceItem, IValue>> _attributes;

		readonly SellItemAttributeReader _sellItemAttributeReader;


		readonly Ralvaro.Platform.Database.Factories.InvoiceNumberFactory _numberFactory = new Ralvaro.Platform.Database.Factories.InvoiceNumberFactory();


		public InvoiceItemAttributeReader(Ralvaro.Platform.Database.Context context)
		{
			_context = context;
			_sellItemAttributeReader = new SellItemAttributeReader(context);

			// VAT-based entries return zero when the item has no InvoiceItemVat. "sum", "total"
			// and "total_price" compute the same product; for example, price 12.50 with quantity 4
			// gives 50.00.
			_attributes = new Dictionary<string, System.Func<Ralvaro.Platform.Database.InvoiceItem, IValue>>
											 {
												 {"base", x => new Ralvaro.Platform.Text.Resolve.Values.DecimalValue(x.InvoiceItemVat != null ? x.InvoiceItemVat.Base : decimal.Zero)},
												 {"id", x => new Ralvaro.Platform.Text.Resolve.Values.IntegerValue(x.Id)},
												 {"parameters", GetParameterValue},
												 {"price", x => new Ralvaro.Platform.Text.Resolve.Values.DecimalValue(x.Price)},
												 {"quantity", x => new Ralvaro.Platform.Text.Resolve.Values.IntegerValue(x.Quantity)},
												 {"sum", x => new Ralvaro.Platform.Text.Resolve.Values.DecimalValue(x.Price * x.Quantity)},
												 {"title", x => new Ralvaro.Platform.Text.Resolve.Values.StringValue(x.Title)},
												 {"total", x => new Ralvaro.Platform.Text.Resolve.Values.DecimalValue(x.Price * x.Quantity)},
												 {"total_base", x => new Ralvaro.Platform.Text.Resolve.Values.DecimalValue(x.InvoiceItemVat != null ? x.InvoiceItemVat.Base * x.Quantity : decimal.Zero)},
												 {"total_price", x => new Ralvaro.Platform.Text.Resolve.Values.DecimalValue(x.Price * x.Quantity)},
												 {"total_vat", x => new Ralvaro.Platform.Text.Resolve.Values.DecimalValue(x.InvoiceItemVat != null ? x.InvoiceItemVat.Vat * x.Quantity : decimal.Zero)},
												 {"vat", x => new Ralvaro.Platform.Text.Resolve.Values.DecimalValue(x.InvoiceItemVat != null ? x.InvoiceItemVat.Vat : decimal.Zero)},
												 {"vat_rate", x => new Ralvaro.Platform.Text.Resolve.Values.IntegerValue(x.InvoiceItemVat == null ? 0 : x.InvoiceItemVat.Rate)}
											 };
		}


		/// <summary>
		/// The item's own table wins over the sell item reader, so a name defined in both always
		/// resolves here.
		/// </summary>
		public IValue GetValue(object entity, string name)
		{
			if(_attributes.ContainsKey(name))
			{
				return _attributes[name]((Ralvaro.Platform.Database.InvoiceItem)entity);
			}

			if(((Ralvaro.Platform.Database.InvoiceItem)entity).SellItem != null)
			{
				return _sellItemAttributeReader.GetValue(((Ralvaro.Platform.Database.InvoiceItem)entity).SellItem, name);
			}

			return null;
		}


		/// <summary>
		/// No parameterized attributes exist for invoice items, so every name resolves to null.
		/// </summary>
		public IValue GetValue(object entity, string name, params object[] parameters)
		{
			return null;
		}


		/// <summary>
		/// Returns null rather than an empty string when there is no sell item, so "parameters" can
		/// resolve to null.
		/// </summary>
		private Ralvaro.Platform.Text.Resolve.Values.StringValue GetParameterValue(Ralvaro.Platform.Database.InvoiceItem model)
		{
			if(model.SellItem != null)
			{
				return new Ralvaro.Platform.Text.Resolve.Values.StringValue(SellHelper.GetItemParameter(model.SellItem));
			}

			return null;
		}
	}
}
