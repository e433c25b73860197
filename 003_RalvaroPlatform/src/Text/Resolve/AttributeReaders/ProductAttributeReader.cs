/*
 * Resolves template attribute names for products into typed values. Plain names are looked up in
 * one table and parameterized names in another, and each GetValue overload checks only its own
 * table. The parameterized functions compute stock movements from buy, sell, assembly and service
 * records dated up to or within given bounds. Unknown names return null. Wrong argument counts or
 * types throw.
 */
using System.Collections.Generic;
using System.Linq;

namespace Ralvaro.Platform.Text.Resolve.AttributeReaders
{
	internal class ProductAttributeReader : IAttributeReader
	{
		readonly Ralvaro.Model.Context DB;

		/// <summary>
		/// Parameterless attributes, keyed by the exact name used in templates.
		/// </summary>
		readonly IDictionary<string, System.Func<Ralvaro.Platform.Database.Product, IValue>> Attributes;

		/// <summary>
		/// Parameterized attributes, which receive the raw argument array from the caller.
		/// </summary>
		readonly IDictionary<string, System.Func<Ralvaro.Platform.Database.Product, object[], IValue>> Functions;


		public ProductAttributeReader(Ralvaro.Model.Context DB)
		{
			this.DB = DB;

			// "description" and "title" fall back to the parent product when the product's own
			// value is null or empty. "image_url" is null when there are no images, and otherwise
			// uses the first image. "parameters" joins the first value of each parameter that has
			// any values, giving for example "Color: red, Size: M". "shop_aukro_sell" sums the
			// quantities of running items only.
			Attributes = new Dictionary<string, System.Func<Ralvaro.Platform.Database.Product, IValue>>
							 {
								 {"buy_price", x => new Ralvaro.Platform.Text.Resolve.Values.DecimalValue(x.LastBuyPrice)},
								 {"code", x => new Ralvaro.Platform.Text.Resolve.Values.StringValue(x.Code)},
								 {"date", x => new Ralvaro.Platform.Text.Resolve.Values.DateValue(x.Date)},
								 {"description", x => new Ralvaro.Platform.Text.Resolve.Values.StringValue(string.IsNullOrEmpty(x.Description) && x.ParentProduct != null ? x.ParentProduct.Description : x.Description)},
								 {"ean", x => new Ralvaro.Platform.Text.Resolve.Values.StringValue(x.EAN)},
								 {"id", x => new Ralvaro.Platform.Text.Resolve.Values.IntegerValue(x.Id)},
								 {"image_url", x => x.ImageCollection.Any() ? new Ralvaro.Platform.Text.Resolve.Values.StringValue(x.ImageCollection.First().Url) : null},
								 {"model", x => new Ralvaro.Platform.Text.Resolve.Values.StringValue(x.Code)},
								 {"note", x => new Ralvaro.Platform.Text.Resolve.Values.StringValue(x.Note)},
								 {"parameters", x => new Ralvaro.Platform.Text.Resolve.Values.StringValue(string.Join(", ", x.ParameterCollection.Where(p => p.ValueCollection.Any()).Select(v => v.Name + ": " + v.ValueCollection.First().Value)))},
								 {"place", x => new Ralvaro.Platform.Text.Resolve.Values.StringValue(x.Place)},
								 {"plain_text_description", x => new Ralvaro.Platform.Text.Resolve.Values.StringValue(GetPlainTextDescription(x))},
								 {"price", x => new Ralvaro.Platform.Text.Resolve.Values.DecimalValue(x.GetPrice())},
								 {"shop_aukro_item_count", x => new Ralvaro.Platform.Text.Resolve.Values.IntegerValue(x.IntegrationAukroItemCollection.Count())},
								 {"shop_aukro_item_count_planned", x => new Ralvaro.Platform.Text.Resolve.Values.IntegerValue(x.IntegrationAukroItemCollection.Where(i => i.IdStatus == Ralvaro.Platform.Database.IntegrationAukroItem.StatusType.PLANNED).Count())},
								 {"shop_aukro_item_count_running", x => new Ralvaro.Platform.Text.Resolve.Values.IntegerValue(x.IntegrationAukroItemCollection.Where(i => i.IdStatus == Ralvaro.Platform.Database.IntegrationAukroItem.StatusType.RUNNING).Count())},
								 {"shop_aukro_item_count_ended", x => new Ralvaro.Platform.Text.Resolve.Values.IntegerValue(x.IntegrationAukroItemCollection.Where(i => i.IdStatus == Ralvaro.Platform.Database.IntegrationAukroItem.StatusType.ENDED).Count())},
								 {"shop_aukro_sell", x => new Ralvaro.Platform.Text.Resolve.Values.IntegerValue(x.IntegrationAukroItemCollection.Where(i => i.IdStatus == Ralvaro.Platform.Database.IntegrationAukroItem.StatusType.RUNNING).Sum(i => i.Quantity))},
								 {"short_description", x => new Ralvaro.Platform.Text.Resolve.Values.StringValue(x.ShortDescription)},
								 {"sku", x => new Ralvaro.Platform.Text.Resolve.Values.StringValue(x.SKU)},
								 {"stock_quantity", x => new Ralvaro.Platform.Text.Resolve.Values.IntegerValue((long)x.QuantityStock)},
								 {"title", x => new Ralvaro.Platform.Text.Resolve.Values.StringValue(string.IsNullOrEmpty(x.GetTitle()) && x.ParentProduct != null ? x.ParentProduct.GetTitle() : x.GetTitle())},
								 {"uuid", x => new Ralvaro.Platform.Text.Resolve.Values.StringValue(x.UUID.ToString())}
							 };

			// Each entry validates its arguments before computing anything, so a bad call fails
			// before any collection is enumerated.
			Functions = new Dictionary<string, System.Func<Ralvaro.Platform.Database.Product, object[], IValue>>
							{
								{"quantity", (x, y) => GetQuantity(x, y)},
								{"quantity_buy", (x, y) => GetQuantityBuy(x, y)},
								{"quantity_sell", (x, y) => GetQuantitySell(x, y)},
								{"value", (x, y) => GetValue(x, y)}
							};
		}


		public IValue GetValue(object entity, string name)
		{
			if(Attributes.ContainsKey(name))
			{
				return Attributes[name]((Ralvaro.Platform.Database.Product)entity);
			}

			return null;
		}


		/// <summary>
		/// Product attributes that take no parameters are not reachable through this overload, and
		/// functions are not reachable through the other one.
		/// </summary>
		public IValue GetValue(object entity, string name, params object[] parameters)
		{
			if(Functions.ContainsKey(name))
			{
				return Functions[name]((Ralvaro.Platform.Database.Product)entity, parameters);
			}

			return null;
		}


		/// <summary>
		/// Returns the net stock on hand at AsAt, counting every record dated on or before it. For
		/// example, 10 bought, 3 sold directly, 2 assemblies sold that each use 4 units (8), and 1
		/// received from a customer give 10 - 3 - 8 + 1 = 0.
		/// </summary>
		private decimal CalculateQuantity(Ralvaro.Platform.Database.Product Entity, System.DateTime AsAt)
		{
			var buyItemCollection = Entity.BuyItemCollection.Where(x => x.Date <= AsAt).ToList();

			var sellItemCollection = Entity.SellItemCollection.Where(x => x.Date <= AsAt).ToList();
			// Sales of assemblies that contain this product count against its stock, scaled by how
			// many units each assembly uses.
			var sellItemCollectionAssembly = Entity.AssemblyProductCollection.SelectMany(x => x.Assembly.SellItem).Where(x => x.Date <= AsAt).ToList();

			var customerProductInCollection = Entity.ServisCustomerProductIn.Where(x => x.ProductInDate <= AsAt).ToList();
			var customerProductOutCollection = Entity.ServisCustomerProductOut.Where(x => x.ProductOutDate <= AsAt).ToList();
			
			var dealerProductInCollection = Entity.ServisDealerProductIn.Where(x => x.ProductInDate <= AsAt).ToList();
			var dealerProductOutCollection = Entity.ServisDealerProductOut.Where(x => x.ProductOutDate <= AsAt).ToList();

			// Single throws unless exactly one AssemblyProductCollection entry links this product
			// to the assembly of each sold line.
			return 0 +
				buyItemCollection.Sum(x => x.Quantity) -
				sellItemCollection.Sum(x => x.Quantity) - 
				sellItemCollectionAssembly.Sum(x => x.Quantity * Entity.AssemblyProductCollection.Single(y => y.Assembly == x.Assembly).Quantity) +
				customerProductInCollection.Sum(x => x.ProductInQuantityTotal) -
				customerProductOutCollection.Sum(x => x.ProductOutQuantityTotal) +
				dealerProductInCollection.Sum(x => x.ProductInQuantityTotal) -
				dealerProductOutCollection.Sum(x => x.ProductOutQuantityTotal);
		}


		/// <summary>
		/// FromDate is exclusive and ToDate inclusive. An item dated exactly at FromDate is skipped
		/// and one at ToDate is counted, so adjacent windows that share a bound never count an item
		/// twice.
		/// </summary>
		private int CalculateQuantityBuy(Ralvaro.Platform.Database.Product Entity, System.DateTime FromDate, System.DateTime ToDate)
		{
			return Entity.BuyItemCollection.Where(x => x.Date > FromDate && x.Date <= ToDate).Sum(x => x.Quantity);
		}


		/// <summary>
		/// Direct sales plus assembly sales over the same half-open window, so the total is
		/// decimal, matching the scaled assembly part.
		/// </summary>
		private decimal CalculateQuantitySell(Ralvaro.Platform.Database.Product Entity, System.DateTime FromDate, System.DateTime ToDate)
		{
			return CalculateQuantitySellItem(Entity, FromDate, ToDate) + CalculateQuantitySellItemAssembly(Entity, FromDate, ToDate);
		}


		private int CalculateQuantitySellItem(Ralvaro.Platform.Database.Product Entity, System.DateTime FromDate, System.DateTime ToDate)
		{
			return Entity.SellItemCollection.Where(x => x.Date > FromDate && x.Date <= ToDate).Sum(x => x.Quantity);
		}


		private decimal CalculateQuantitySellItemAssembly(Ralvaro.Platform.Database.Product Entity, System.DateTime FromDate, System.DateTime ToDate)
		{
			return Entity.AssemblyProductCollection.SelectMany(x => x.Assembly.SellItem).Where(x => x.Date > FromDate && x.Date <= ToDate).Sum(x => CalculateQuantitySellItemAssembly(x, Entity));
		}


		/// <summary>
		/// Units consumed by one assembly sale line: 3 assemblies sold at 2 units each gives 6.
		/// </summary>
		private decimal CalculateQuantitySellItemAssembly(Ralvaro.Platform.Database.SellItem SellItem, Ralvaro.Platform.Database.Product Product)
		{
			return SellItem.Quantity * Product.AssemblyProductCollection.Single(x => x.Assembly == SellItem.Assembly).Quantity;
		}


		/// <summary>
		/// Multiplies stock at AsAt by GetPrice(), which takes no date, so the price is not tied to
		/// AsAt: 5 units at 20 gives 100.
		/// </summary>
		private decimal CalculateValue(Ralvaro.Platform.Database.Product Entity, System.DateTime AsAt)
		{
			return CalculateQuantity(Entity, AsAt) * Entity.GetPrice();
		}


		/// <summary>
		/// Needs at least one argument, and the first must be a DateValue. Any further arguments
		/// are ignored.
		/// </summary>
		private Ralvaro.Platform.Text.Resolve.Values.DecimalValue GetQuantity(Ralvaro.Platform.Database.Product Entity, object[] Parameters)
		{
			if(!Parameters.Any())
			{
				throw new System.ArgumentNullException("parameters");
			}
			if(!(Parameters.First() is Ralvaro.Platform.Text.Resolve.Values.DateValue))
			{
				throw new System.ArgumentException("Parameter is not DateTime", "parameters");
			}

			return new Ralvaro.Platform.Text.Resolve.Values.DecimalValue(CalculateQuantity(Entity, ((Ralvaro.Platform.Text.Resolve.Values.DateValue)Parameters.First()).Value));
		}


		/// <summary>
		/// Needs exactly two arguments, both boxed System.DateTime values rather than DateValue. A
		/// wrong count throws ArgumentNullException.
		/// </summary>
		private Ralvaro.Platform.Text.Resolve.Values.IntegerValue GetQuantityBuy(Ralvaro.Platform.Database.Product Entity, object[] Parameters)
		{
			if(Parameters.Count() != 2)
			{
				throw new System.ArgumentNullException("parameters");
			}
			if(!(Parameters[0] is System.DateTime))
			{
				throw new System.ArgumentException("First parameter is not a DateTime", "parameters");
			}
			if(!(Parameters[1] is System.DateTime))
			{
				throw new System.ArgumentException("Second parameter is not a DateTime", "parameters");
			}

			return new Ralvaro.Platform.Text.Resolve.Values.IntegerValue(CalculateQuantityBuy(Entity, (System.DateTime)Parameters[0], (System.DateTime)Parameters[1]));
		}


		/// <summary>
		/// Validates arguments exactly as GetQuantityBuy does, but returns a decimal because
		/// assembly sales are scaled.
		/// </summary>
		private Ralvaro.Platform.Text.Resolve.Values.DecimalValue GetQuantitySell(Ralvaro.Platform.Database.Product Entity, object[] Parameters)
		{
			if(Parameters.Count() != 2)
			{
				throw new System.ArgumentNullException("parameters");
			}
			if(!(Parameters[0] is System.DateTime))
			{
				throw new System.ArgumentException("First parameter is not a DateTime", "parameters");
			}
			if(!(Parameters[1] is System.DateTime))
			{
				throw new System.ArgumentException("Second parameter is not a DateTime", "parameters");
			}

			return new Ralvaro.Platform.Text.Resolve.Values.DecimalValue(CalculateQuantitySell(Entity, (System.DateTime)Parameters[0], (System.DateTime)Parameters[1]));
		}


		/// <summary>
		/// Validates arguments like GetQuantity, taking the first DateValue as the as-at point.
		/// </summary>
		private Ralvaro.Platform.Text.Resolve.Values.DecimalValue GetValue(Ralvaro.Platform.Database.Product Entity, object[] Parameters)
		{
			if(!Parameters.Any())
			{
				throw new System.ArgumentNullException("parameters");
			}
			if(!(Parameters.First() is Ralvaro.Platform.Text.Resolve.Values.DateValue))
			{
				throw new System.ArgumentException("Parameter is not DateTime", "parameters");
			}

			return new Ralvaro.Platform.Text.Resolve.Values.DecimalValue(CalculateValue(Entity, ((Ralvaro.Platform.Text.Resolve.Values.DateValue)Parameters.First()).Value));
		}


		/// <summary>
		/// Parses the description as HTML, takes the text content and decodes entities, so
		/// "&lt;p&gt;A &amp;amp; B&lt;/p&gt;" becomes "A &amp; B". An empty description returns an
		/// empty string without parsing.
		/// </summary>
		private string GetPlainTextDescription(Ralvaro.Platform.Database.Product entity)
		{
			if(string.IsNullOrEmpty(entity.Description))
			{
				return string.Empty;
			}

			var html = new HtmlAgilityPack.HtmlDocument();
			html.LoadHtml(entity.Description);

			return System.Web.HttpUtility.HtmlDecode(html.DocumentNode.InnerText);
		}
	}
}
