/*
 * Builds IntegrationAukroOffer entities in four ways: blank with defaults, for a given product,
 * from an already listed IntegrationAukroItem, or as a copy of another offer. The product and
 * offer overloads start from the blank one. It picks the first account, creates a new product
 * through ProductFactory, and takes length and bank account numbers from the single Setting row.
 * The overloads that copy parameters and shipments create fresh child entities through the context
 * and attach them to the new offer's collections. No overload calls SaveChanges.
 */
using System;
using System.Drawing;
using System.IO;
using System.Linq;
using Ralvaro.Model;
using Ralvaro.Platform.Database;
using Ralvaro.Platform.Database.Factories;

namespace Ralvaro.Platform.Integration.Aukro
{
	public class AukroOfferFactory : IModelFactory<IntegrationAukroOffer>
	{
		/// <summary>
		/// One ProductFactory serves this factory instance for every product it creates.
		/// </summary>
		private readonly ProductFactory productFactory = new ProductFactory();

		public IntegrationAukroOffer Create(Database.Context context)
		{
			var model = context.IntegrationAukroOffer.Create();
			// First throws when no account exists. When there are several, the account the query
			// returns first is used.
			model.Account = context.IntegrationAukroAccount.First();
			model.Product = this.productFactory.Create(context);
            // Single requires exactly one Setting row.
            var setting = context.Setting.Single();
            model.Length = setting.IntegrationAukroDefaultLength;
            model.FirstBankAccountNumber = setting.IntegrationAukroFirstBankAccountNumber; 
            model.SecondBankAccountNumber = setting.IntegrationAukroSecondBankAccountNumber;

            return model;
		}

		public IntegrationAukroOffer Create(Database.Product source, Database.Context context)
		{
            var setting = context.Setting.Single();
            // The category is derived from the product through the JSON configuration stored on
            // the setting row.
            var configuration = Newtonsoft.Json.JsonConvert.DeserializeObject<AukroConfiguration>(setting.IntegrationAukroConfiguration);
            var model = this.Create(context);

            model.Category = AukroOfferHelper.GetCategory(source, configuration, context);
            // Replaces the product the blank overload created with the given one.
            model.Product = source;

            return model;
		}

        public IntegrationAukroOffer Create(Database.IntegrationAukroItem source, Database.Context context)
        {
            // Starts from a bare entity instead of the blank overload, so account, category and
            // product come from the item rather than from settings.
            var model = context.IntegrationAukroOffer.Create();
            //Product propojeny
            if (source.Product != null)
            {
                model.IdProduct = source.ProductId.Value;
                model.Product = source.Product;
            }
            //Product nepropojeny → dohledani informaci z IntegrationAukroItem, vytvoreni produktu na eshopu
            else
            {
                // A product created here takes the item's title and description.
                model.Product = this.productFactory.Create(context);
                model.Product.SetTitle(source.Title, context);
                model.Product.Description = source.IntegrationAukroItemDescription.Description;
            }

            // IdAccount.Value throws InvalidOperationException if the item has no account id.
            model.AccountId = source.IdAccount.Value;
            model.Account = source.IntegrationAukroAccount;
            model.CategoryId = source.CategoryId;
            model.Category = source.IntegrationAukroCategory;

            // The item's single price becomes both the start price and the buy-now price below,
            // matching this buy-now form.
            model.Form = IntegrationAukroOffer.FormType.BUYNOW;

            //Obrazky
            if (source.Product == null)
            foreach (var itemImage in source.ImageCollection)
            {
                // The unbraced if above governs this whole loop, so images are copied only into a
                // newly created product. A linked product keeps its own images. Each copy keeps
                // the item's sequence and is added to the context directly.
                var image = context.ProductImage.Create();
                image.Product = model.Product;
                image.Image = itemImage.Image;
                image.Sequence = itemImage.Sequence;
                model.Product.ImageCollection.Add(image);
                context.ProductImage.Add(image);
            }

            // Length 4 is the code that the listing handler's GetDuration turns into 30.
            model.Length = 4;
            model.PriceStart = source.Price;
            model.PriceBuyNow = source.Price;
            model.Quantity = source.Quantity;
            model.PaymentPre = true;
            model.PropagationBold = source.PropagationBold;
            model.PropagationHighlight = source.PropagationHighlight;
            model.PropagationPrior = source.PropagationPrior;

            // Parameters and their options are rebuilt as new offer entities that point at the
            // same category parameter and option rows as the item.
            foreach (var itemParameter in source.ParameterCollection)
            {
                var offerParameter = context.IntegrationAukroOfferParameter.Create();
                offerParameter.CategoryParameterId = itemParameter.CategoryParameterId;
                offerParameter.Value = itemParameter.Value;
                offerParameter.CategoryParameter = itemParameter.CategoryParameter;

                foreach (var itemParameterOption in itemParameter.OptionCollection)
                {
                    var offerParameterOption = context.IntegrationAukroOfferParameterOption.Create();
                    offerParameterOption.CategoryParameterId = itemParameterOption.CategoryParameterId;
                    offerParameterOption.ParameterId = itemParameterOption.ParameterId;
                    offerParameterOption.ParameterOptionId = itemParameterOption.ParameterOptionId;
                    offerParameterOption.ParameterOption = itemParameterOption.ParameterOption;
                    offerParameter.OptionCollection.Add(offerParameterOption);
                }
                model.ParameterCollection.Add(offerParameter);
            }

            // The item's FirstPrice and NextPrice map to PriceFirst and PriceNext. The Shipment
            // entity is resolved by its id through Find.
            foreach (var itemShipment in source.ShipmentCollection)
            {
                var offerShipment = context.IntegrationAukroOfferShipment.Create();
                offerShipment.ShipmentId = itemShipment.ShipmentId;
                offerShipment.Shipment = context.IntegrationAukroShipment.Find(itemShipment.ShipmentId);
                offerShipment.PriceFirst = itemShipment.FirstPrice;
                offerShipment.PriceNext = itemShipment.NextPrice;
                offerShipment.ItemsInPackage = itemShipment.ItemsInPackage;
                model.ShipmentCollection.Add(offerShipment);
            }

            return model;
        }

        /// <summary>
        /// Copies another offer's settings, parameters and shipments onto a blank offer. Product
        /// and account keep what the blank overload set, a new product and the first account, so
        /// source.Product and source.Account are not carried over.
        /// </summary>
        public IntegrationAukroOffer Create(Database.IntegrationAukroOffer source, Database.Context context)
        {
            var model = this.Create(context);
            model.CategoryId = source.CategoryId;
            model.IdShipmentTemplate = source.IdShipmentTemplate;
            model.PriceStart = source.PriceStart;
            model.PriceBuyNow = source.PriceBuyNow;
            model.Quantity = source.Quantity;
            // Length and both bank account numbers overwrite the defaults the blank overload took
            // from settings.
            model.Length = source.Length;
            model.Unit = source.Unit;
            model.Form = source.Form;
            model.DeliveryWhoPays = source.DeliveryWhoPays;
            model.DeliveryAbroad = source.DeliveryAbroad;
            model.PaymentPre = source.PaymentPre;
            model.ShipmentDescription = source.ShipmentDescription;
            model.PropagationBold = source.PropagationBold;
            model.PropagationHighlight = source.PropagationHighlight;
            model.PropagationPrior = source.PropagationPrior;
            model.FirstBankAccountNumber = source.FirstBankAccountNumber;
            model.SecondBankAccountNumber = source.SecondBankAccountNumber;
            model.Category = source.Category;
            model.ShipmentTemplate = source.ShipmentTemplate;

            foreach (var sourceOfferParameter in source.ParameterCollection)
            {
                var offerParameter = context.IntegrationAukroOfferParameter.Create();
                offerParameter.CategoryParameterId = sourceOfferParameter.CategoryParameterId;
                offerParameter.Value = sourceOfferParameter.Value;
                offerParameter.CategoryParameter = sourceOfferParameter.CategoryParameter;

                // Options are duplicated field by field, the same way as in the item overload.
                foreach (var sourceOfferParameterOption in sourceOfferParameter.OptionCollection)
                {
                    var offerParameterOption = context.IntegrationAukroOfferParameterOption.Create();
                    offerParameterOption.CategoryParameterId = sourceOfferParameterOption.CategoryParameterId;
                    offerParameterOption.ParameterId = sourceOfferParameterOption.ParameterId;
                    offerParameterOption.ParameterOptionId = sourceOfferParameterOption.ParameterOptionId;
                    offerParameterOption.ParameterOption = sourceOfferParameterOption.ParameterOption;
                    offerParameter.OptionCollection.Add(offerParameterOption);
                }
                model.ParameterCollection.Add(offerParameter);
            }

            foreach (var sourceOfferShipment in source.ShipmentCollection)
            {
                var offerShipment = context.IntegrationAukroOfferShipment.Create();
                // Shipments are copied through Load, given a name string, the source shipment and
                // the context, instead of field by field.
                offerShipment.Load("shop_aukro_offer_shipment", sourceOfferShipment, context);
                model.ShipmentCollection.Add(offerShipment);
            }

            return model;
        }
    }
}
