/*
 * Serves named collections for a Product: ordered images, images gathered from its shop
 * integrations, stock moves and parameters. Moves combine buy items, the product's own sell items
 * and sell items of assemblies that contain the product, sorted by Date. The distinct variant
 * merges sell items that share a Sell into one SellMove with a summed quantity. AssemblySellItem
 * and SellMove are the in-memory rows built for those moves, and each answers attribute and value
 * lookups by lower-cased name.
 */
using Ralvaro.Model;
using Ralvaro.Platform.Database;
using Ralvaro.Platform.Models;
using System;
using System.Collections.Generic;
using System.Linq;

namespace Ralvaro.Platform.Text.Resolve.CollectionReaders
{
    class ProductCollectionReader : ICollectionReader
    {
        private readonly Database.Context context;

        /// <summary>
        /// The moves and parameters lambdas capture this, so they use the instance's context and
        /// helpers.
        /// </summary>
        private readonly IDictionary<string, Func<Product, IList<IExportable>>> functions;

        public ProductCollectionReader(Database.Context context)
        {
            this.context = context;
            this.functions = new Dictionary<string, Func<Product, IList<IExportable>>>
            {
                { "images", (Product x) => x.ImageCollection.OrderBy(i => i.Sequence).OfType<IExportable>().ToList() },
                { "integration_shop_product_images", x => x.IntegrationShopProductCollection.SelectMany(y => y.ImageCollection.OfType<IExportable>()).ToList() },
                { "moves", (Product x) => this.GetMoves(x) },
                { "moves_distinct", x => this.GetMovesDistinct(x) },
                { "parameters", x => this.GetProductParameters(x) }
            };
        }

        /// <summary>
        /// Keeps parameters that are either global (no Category and no Product) or owned by this
        /// product and that have at least one value for this product, ordered by Id. The ToList
        /// before Select builds each ProductParameterModel over loaded objects. Its ValueCollection
        /// is narrowed again to this product's values, so values of other products on a global
        /// parameter are left out.
        /// </summary>
        private IList<IExportable> GetProductParameters(Product product)
        {
            return this.context.ProductParameter
                .Where(p => (p.Category == null && p.Product == null || p.Product != null && p.Product.Id == product.Id) && p.ValueCollection.Any(v => v.Product != null && v.Product.Id == product.Id))
                .OrderBy(p => p.Id)
                .ToList()
                .Select(p => new ProductParameterModel
                {
                    Name = p.Name,
                    ValueCollection = p.ValueCollection.Where(v => v.Product != null && v.Product.Id == product.Id).ToList()
                })
                .OfType<IExportable>()
                .ToList();
        }

        public IList<IExportable> GetCollection(object Entity, string Name)
        {
            if (functions.ContainsKey(Name))
            {
                return functions[Name].Invoke((Product)Entity);
            }
            else
            {
                return null;
            }
        }

        /// <summary>
        /// Builds a move for a direct sale; the title comes from the sell item's own Product and
        /// Quantity is copied unchanged.
        /// </summary>
        private SellMove CreateSellMove(SellItem SellItem)
        {
            return new SellMove
            {
                Title = SellItem.Product.GetTitle(),
                Date = SellItem.Date,
                Quantity = SellItem.Quantity,
                Sell = SellItem.Sell
            };
        }

        /// <summary>
        /// Builds a move for an assembly sale, scaling the sold count by how many of this product
        /// the assembly holds. Example: 3 assemblies sold, each holding 2 of the product, gives
        /// Quantity 6. Single throws if the product has no link, or more than one link, to that
        /// assembly.
        /// </summary>
        private SellMove CreateSellMove(SellItem SellItem, Product Product)
        {
            return new SellMove
            {
                Title = Product.GetTitle(),
                Date = SellItem.Date,
                Quantity = (SellItem.Quantity * Product.AssemblyProductCollection.Single(x => x.Assembly == SellItem.Assembly).Quantity),
                Sell = SellItem.Sell
            };
        }

        /// <summary>
        /// Uses the same scaling as the assembly SellMove but keeps Id and Price, so the row can
        /// report a line sum.
        /// </summary>
        private AssemblySellItem GetAssemblySellItem(SellItem SellItem, Product Product)
        {
            return new AssemblySellItem
            {
                Id = SellItem.Id,
                Title = Product.GetTitle(),
                Date = SellItem.Date,
                Price = SellItem.Price,
                Quantity = (SellItem.Quantity * Product.AssemblyProductCollection.Single(x => x.Assembly == SellItem.Assembly).Quantity),
                Sell = SellItem.Sell
            };
        }

        /// <summary>
        /// Lists every movement without merging: buy items, the product's sell items and one
        /// AssemblySellItem per sale of each containing assembly, sorted by Date. Union also drops
        /// items that are equal under their default equality.
        /// </summary>
        private IList<IExportable> GetMoves(Product Entity)
        {
            return Entity.BuyItemCollection.OfType<IDate>()
                .Union(Entity.SellItemCollection.OfType<IDate>())
                .Union(Entity.AssemblyProductCollection.SelectMany(x => x.Assembly.SellItem).Select(x => GetAssemblySellItem(x, Entity)))
                .OrderBy(x => x.Date)
                .OfType<IExportable>()
                .ToList();
        }

        /// <summary>
        /// Condenses sales unlike GetMoves. Direct sells are processed first, so a later assembly
        /// sale under the same Sell adds its scaled quantity into that existing move. Buy items are
        /// never merged.
        /// </summary>
        private IList<IExportable> GetMovesDistinct(Product Entity)
        {
            List<SellMove> SellMoves = new List<SellMove>();

            this.PopulateSellMoveFromProduct(Entity.SellItemCollection, SellMoves);
            this.PopulateSellMoveFromAssembly(Entity.AssemblyProductCollection.SelectMany(x => x.Assembly.SellItem.OfType<SellItem>()), Entity, SellMoves);

            return Entity.BuyItemCollection.OfType<IDate>()
                .Union(SellMoves)
                .OrderBy(x => x.Date)
                .OfType<IExportable>()
                .ToList();
        }

        /// <summary>
        /// Adds each assembly sell item's scaled quantity to the move that has the same Sell, or
        /// appends a new move. An item with a null Sell always gets its own move, and a merged move
        /// keeps the Date and Title of its first item. Because matches are merged rather than
        /// appended, at most one move exists per Sell, which is what the SingleOrDefault lookup
        /// relies on.
        /// </summary>
        private void PopulateSellMoveFromAssembly(IEnumerable<SellItem> SellItems, Product Product, IList<SellMove> SellMoves)
        {
            foreach (SellItem SellItem in SellItems)
            {
                if (SellItem.Sell != null)
                {
                    SellMove SellMove = SellMoves.SingleOrDefault(x => x.Sell == SellItem.Sell);

                    if (SellMove != null)
                    {
                        SellMove.Quantity += (SellItem.Quantity * Product.AssemblyProductCollection.Single(x => x.Assembly == SellItem.Assembly).Quantity);

                        continue;
                    }
                }

                SellMoves.Add(this.CreateSellMove(SellItem, Product));
            }
        }

        /// <summary>
        /// Applies the same merging to the product's direct sell items, adding the raw Quantity
        /// with no assembly scaling. Example: two sell items of 1 and 4 under one Sell become one
        /// move with Quantity 5.
        /// </summary>
        private void PopulateSellMoveFromProduct(IEnumerable<SellItem> SellItems, IList<SellMove> SellMoves)
        {
            foreach (SellItem SellItem in SellItems)
            {
                if (SellItem.Sell != null)
                {
                    SellMove SellMove = SellMoves.SingleOrDefault(x => x.Sell == SellItem.Sell);

                    if (SellMove != null)
                    {
                        SellMove.Quantity += SellItem.Quantity;

                        continue;
                    }
                }

                SellMoves.Add(this.CreateSellMove(SellItem));
            }
        }
    }

    /// <summary>
    /// Row for one sale of an assembly that contains the product, used by GetMoves; Quantity is
    /// already scaled to the product.
    /// </summary>
    public class AssemblySellItem : IExportable, IDate
    {
        public int Id { get; set; }

        public string Title { get; set; }

        public decimal Price { get; set; }

        public decimal Quantity { get; set; }

        public DateTime Date { get; set; }

        public SellBase Sell { get; set; }

        /// <summary>
        /// Returns text by lower-cased name: numbers with two decimals ("f2"), the date in the
        /// current culture's short pattern ("d"), and a fixed label for type. Unknown names give
        /// null, and a null Name throws on ToLower.
        /// </summary>
        public string GetAttribute(string Name)
        {
            switch (Name.ToLower())
            {
                case "id":
                    return this.Id.ToString();
                case "title":
                    return this.Title;
                case "price":
                    return this.Price.ToString("f2");
                case "quantity":
                    return this.Quantity.ToString("f2");
                case "date":
                    return this.Date.ToString("d");
                case "type":
                    return "Prodej";
                // Line total; for example, Price 12.5 times Quantity 2 formats as 25 with two
                // decimals.
                case "sum":
                    return (this.Price * this.Quantity).ToString("f2");
                default:
                    return null;
            }
        }

        public List<IExportable> GetRelatedObjects(string Name, Ralvaro.Model.Context DB)
        {
            throw new NotSupportedException();
        }

        /// <summary>
        /// Only "source" is known, and it returns the Sell the row came from.
        /// </summary>
        public object GetRelatedObject(string Name)
        {
            switch (Name.ToLower())
            {
                case "source":
                    return this.Sell;
                default:
                    return null;
            }
        }

        /// <summary>
        /// Returns the raw DateTime under "date", so a WHERE filter on date can compare against it.
        /// </summary>
        public object GetValue(string Name)
        {
            switch (Name.ToLower())
            {
                case "date":
                    return this.Date;
                default:
                    return null;
            }
        }
    }

    /// <summary>
    /// Condensed sale row built by GetMovesDistinct; Quantity grows as further sell items with the
    /// same Sell are merged in.
    /// </summary>
    public class SellMove : IExportable, IDate
    {
        public string Title { get; set; }

        public decimal Quantity { get; set; }

        public DateTime Date { get; set; }

        public SellBase Sell { get; set; }

        /// <summary>
        /// Offers the same lookups as AssemblySellItem except id, price and sum, which this type
        /// has no fields for.
        /// </summary>
        public string GetAttribute(string Name)
        {
            switch (Name.ToLower())
            {
                case "title":
                    return this.Title;
                case "quantity":
                    return this.Quantity.ToString("f2");
                case "date":
                    return this.Date.ToString("d");
                case "type":
                    return "Prodej";
                default:
                    return null;
            }
        }

        public List<IExportable> GetRelatedObjects(string Name, Ralvaro.Model.Context DB)
        {
            throw new NotSupportedException();
        }

        public object GetRelatedObject(string Name)
        {
            switch (Name.ToLower())
            {
                case "source":
                    return this.Sell;
                default:
                    return null;
            }
        }

        public object GetValue(string Name)
        {
            switch (Name.ToLower())
            {
                case "date":
                    return this.Date;
                default:
                    return null;
            }
        }
    }
}
