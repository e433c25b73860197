/*
 * Creates SellItem entities in three ways: empty, from a Product, or as a copy of another item.
 * None of them adds the item to the context.
 */
using Ralvaro.Model;
using System.Data.Entity;
using System.Linq;

namespace Ralvaro.Platform.Database.Factories
{
    public class SellItemFactory : IModelFactory<SellItem>
    {
        public SellItem Create(Context context)
        {
            return context.SellItem.Create();
        }


        public SellItem Create(Product source, Context context)
        {
            var Result = context.SellItem.Create();


            Result.IdProduct = source.Id;
            Result.Product = source;

            Result.Type = SellItemType.Product;
            Result.Title = source.GetTitle();
            // The first Setting row decides the price: SellItemPriceSource.Product takes the
            // product's GetPrice(), any other value takes LastOrderPrice. An empty setting table
            // makes First throw InvalidOperationException.
            Result.Price = context.Setting.First().SellItemPriceSource == SellItemPriceSource.Product ? source.GetPrice() : source.LastOrderPrice;

            return Result;
        }


        /// <summary>
        /// Copies assembly, product, type, title, price, quantity, date and sequence, keeping both
        /// keys and navigations, so the copy points to the same Assembly and Product objects.
        /// </summary>
        public SellItem Create(SellItem source, Context context)
        {
            var Result = context.SellItem.Create();


            Result.IdAssembly = source.IdAssembly;
            Result.Assembly = source.Assembly;

            Result.IdProduct = source.IdProduct;
            Result.Product = source.Product;


            Result.Type = source.Type;
            Result.Title = source.Title;
            Result.Price = source.Price;


            // In an unchecked context the explicit short cast keeps only the low 16 bits, so the
            // source quantity has to fit in the short range.
            Result.QuantityWithoutUnit = (short)source.QuantityWithoutConfiguration;
            Result.Date = source.Date;
            Result.Sequence = source.Sequence;


            return Result;
        }
    }
}
