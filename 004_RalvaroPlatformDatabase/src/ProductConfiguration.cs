/*
 * Maps a product configuration and works out its stock figures in memory from the related purchase
 * and sale lines. The constructor fills the collections with empty HashSets, so on a new instance
 * the computed quantities sum to zero instead of failing.
 * IntegrationShopProductConfigurationCollection is left null. QuantityStock is bought minus sold,
 * and the available and to-order quantities build on it, clamped at zero.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Linq;
using Ralvaro.Model;

namespace Ralvaro.Platform.Database
{
	/// <summary>
	/// Table("product_configuration")
	/// </summary>
	[Table("product_configuration")]
	public class ProductConfiguration
	{
		public ProductConfiguration()
		{
			AssemblySellItemConfigurationCollection = new HashSet<AssemblySellItemConfiguration>();
			BuyItemConfiguration = new HashSet<BuyItemConfiguration>();
			ProductConfigurationImageCollection = new HashSet<ProductConfigurationImage>();
			ProductParameterCollection = new HashSet<ProductParameter>();
			ProductUnitCollection = new HashSet<ProductUnit>();
			SellItemConfiguration = new HashSet<SellItemConfiguration>();
			IntegrationAukroOfferCollection = new HashSet<IntegrationAukroOffer>();
		}

		public int Id { get; set; }
		public int IdProduct { get; set; }
		public int ConfigurationProductId { get; set; }

		public virtual Product Product { get; set; }
		public virtual Product ConfigurationProduct { get; set; }
		public virtual HashSet<AssemblySellItemConfiguration> AssemblySellItemConfigurationCollection { get; set; }
		public virtual HashSet<BuyItemConfiguration> BuyItemConfiguration { get; set; }
		public virtual HashSet<ProductConfigurationImage> ProductConfigurationImageCollection { get; set; }
		public virtual HashSet<ProductParameter> ProductParameterCollection { get; set; }
		public virtual HashSet<ProductUnit> ProductUnitCollection { get; set; }
		public virtual HashSet<SellItemConfiguration> SellItemConfiguration { get; set; }
		public virtual HashSet<IntegrationAukroOffer> IntegrationAukroOfferCollection { get; set; }
		public virtual HashSet<IntegrationShopProductConfiguration> IntegrationShopProductConfigurationCollection { get; set; }

		public string Code => Product.Code;
		/// <summary>
		/// Lists only parameters that have at least one value, using each one's first value, e.g.
		/// "Color: Red, Size: M".
		/// </summary>
		public string Parameter => string.Join(", ", ProductParameterCollection.Where(x => x.ValueCollection.Any()).Select(x => x.Name + ": " + x.ValueCollection.First().Value));
		/// <summary>
		/// Purchase lines with no Buy header count as owned, as do those whose buy status has stock
		/// type Stock.
		/// </summary>
		public int QuantityBuy => BuyItemConfiguration.Where(x => x.BuyItem.Buy == null || x.BuyItem.Buy.Status.Stock == BuyStatusStockType.Stock).Sum(x => x.Quantity);
		/// <summary>
		/// Incoming quantity counts only lines with a Buy header whose stock type is
		/// Ongoing.
		/// </summary>
		public int QuantityBuyOngoing => BuyItemConfiguration.Where(x => x.BuyItem.Buy != null && x.BuyItem.Buy.Status.Stock == BuyStatusStockType.Ongoing).Sum(x => x.Quantity);
		/// <summary>
		/// Example: stock 10 with 4 confirmed open sale units gives 6. With 12 open units the
		/// result is 0, not -2.
		/// </summary>
		public int QuantityAvailable => Math.Max(QuantityStock - QuantitySellOngoing, 0);
		/// <summary>
		/// Example: 12 open sale units, 3 units on order and 5 in stock give 12 - 3 - 5 = 4 to
		/// order. Any surplus yields 0.
		/// </summary>
		public int QuantityToOrder => Math.Max(QuantitySellOngoing - QuantityBuyOngoing - QuantityStock, 0);
		/// <summary>
		/// Direct sale lines and assembly sale lines are added, each counted only when the sale is
		/// missing or its status is out of stock. An assembly line adds, for each component whose
		/// Product equals this configuration's Product, that component's quantity times the sell
		/// item's QuantityWithoutUnit.
		/// </summary>
		public int QuantitySell => Convert.ToInt32(SellItemConfiguration.Where(x => x.SellItem.Sell == null || x.SellItem.Sell.Status.OutOfStock).Sum(x => x.Quantity) + AssemblySellItemConfigurationCollection.Select(x => x.SellItem).Where(x => x.Sell == null || x.Sell.Status.OutOfStock).Sum(x => x.Assembly.AssemblyProduct.Where(y => y.Product == Product).Sum(z => z.Quantity * x.QuantityWithoutUnit)));
		/// <summary>
		/// Counts only direct sale lines whose sale exists and is confirmed but neither out of
		/// stock nor final. Assembly lines are not included here.
		/// </summary>
		public int QuantitySellOngoing => SellItemConfiguration.Where(x => x.SellItem.Sell != null && x.SellItem.Sell.Status.Confirmed && !x.SellItem.Sell.Status.OutOfStock && !x.SellItem.Sell.Status.Final).Sum(x => x.Quantity);
		public int QuantityStock => QuantityBuy - QuantitySell;
	}
}
