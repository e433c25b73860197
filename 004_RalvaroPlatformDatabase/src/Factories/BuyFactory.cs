/*
 * Builds unsaved Buy entities from the context's Buy and BuyItem sets. There are three paths. A
 * blank buy takes its defaults from the first Setting row and the Czech Republic country. A copy
 * of an existing buy gets freshly created item rows. A blank buy can also hold one item loaded
 * from a product. Nothing here adds entities to the context or saves them.
 */
using System;
using System.Data.Entity;
using System.Linq;
using Ralvaro.Model;

namespace Ralvaro.Platform.Database.Factories
{
    public class BuyFactory : IModelFactory<Buy>
    {
        public Buy Create(Context DB)
        {
            Buy result = DB.Buy.Create();
            // First() throws InvalidOperationException when the Setting table is empty, so at
            // least one settings row must exist.
            Setting setting = DB.Setting.First();
            result.IdStatus = setting.BuyDefaultStatusId;
            result.Status = setting.BuyDefaultStatus;
            result.CountryCode = CountryCode.CzechRepublic;
            // Find checks tracked entities before querying and returns null when no country has
            // that code.
            result.Country = DB.Country.Find(result.CountryCode);
            result.DateCreated = DateTime.Today;
            return result;
        }

        /// <summary>
        /// Copies the identifier, date, note, seller, customer, address and company-id fields.
        /// Status and key are left unset, so the copy does not take the settings default status.
        /// </summary>
        public Buy Create(Buy source, Context context)
        {
            Buy result = context.Buy.Create();
            result.Identifier = source.Identifier;
            result.DateCreated = source.DateCreated;
            result.Note = source.Note;
            result.IdSeller = source.IdSeller;
            result.Customer = source.Customer;
            result.Company = source.Company;
            result.Name = source.Name;
            result.Surname = source.Surname;
            result.Street = source.Street;
            result.City = source.City;
            result.Zip = source.Zip;
            result.CountryCode = source.CountryCode;
            result.Country = source.Country;
            result.Email = source.Email;
            result.Phone = source.Phone;
            result.Ico = source.Ico;
            result.Dic = source.Dic;
            // Each item is rebuilt as a new row linked back to the copy, while the product
            // references stay shared with the source.
            foreach (BuyItem item in source.ItemCollection)
            {
                BuyItem itemNew = CreateBuyItem(item, context);
                itemNew.Buy = result;
                result.ItemCollection.Add(itemNew);
            }
            return result;
        }

        /// <summary>
        /// Starts from the defaulted buy, then has the new item fill itself from the product
        /// through Load with the "product" key.
        /// </summary>
        public Buy Create(Product Source, Context DB)
        {
            Buy result = Create(DB);
            BuyItem item = DB.BuyItem.Create();
            item.Load("product", Source, DB);

            result.ItemCollection.Add(item);
            return result;
        }

        /// <summary>
        /// Copies the product link, texts, quantity, price and sequence, but resets Date to today
        /// instead of taking it from the source.
        /// </summary>
        private BuyItem CreateBuyItem(BuyItem Source, Context DB)
        {
            BuyItem result = DB.BuyItem.Create();
            result.IdProduct = Source.IdProduct;
            result.Product = Source.Product;
            result.Title = Source.Title;
            result.Model = Source.Model;
            result.Code = Source.Code;
            result.QuantityWithoutUnit = Source.QuantityWithoutUnit;
            result.Price = Source.Price;
            result.Date = DateTime.Today;
            result.Sequence = Source.Sequence;
            return result;
        }
    }
}
