/*
 * Builds unsaved products: either a blank one with the optimal quantity and description template
 * from the first Setting row, or a deep copy of an existing product. The copy rebuilds categories,
 * prices, titles, images with miniatures, and Aukro offers with their parameters, options and
 * shipments as new rows. Shared references stay pointing at the same entities; these include
 * categories, currency and language ids, and shipment types.
 */
using System.Linq;
using Ralvaro.Model;

namespace Ralvaro.Platform.Database.Factories
{
    public class ProductFactory : IModelFactory<Product>
    {
        public Product Create(Context context)
        {
            Product result = context.Product.Create();
            result.QuantityOptimal = context.Setting.First().ProductDefaultQuantityOptimal;
            Setting setting = context.Setting.First();
            result.Description = setting.ProductDescriptionTemplate;
            return result;
        }

        /// <summary>
        /// Only the listed scalar fields carry over, so fields such as Description keep new-entity
        /// values.
        /// </summary>
        public Product Create(Product source, Context context)
        {
            Product result = context.Product.Create();
            result.Code = source.Code;
            result.Note = source.Note;
            result.Date = source.Date;
            result.SKU = source.SKU;
            result.EAN = source.EAN;
            result.Place = source.Place;
            result.AllowCompose = source.AllowCompose;
            result.AllowUnit = source.AllowUnit;
            result.QuantityOptimal = source.QuantityOptimal;
            result.DepositRequired = source.DepositRequired;
            // The join rows are recreated, so the copy gets its own links to the same categories.
            foreach (ProductCategory item in source.CategoryCollection)
            {
                ProductCategory itemNew = context.ProductCategory.Create();
                itemNew.Category = item.Category;
                itemNew.Product = result;
                result.CategoryCollection.Add(itemNew);
            }
            foreach (ProductPrice item in source.ProductPrice)
            {
                ProductPrice itemNew = context.ProductPrice.Create();
                itemNew.IdCurrency = item.IdCurrency;
                itemNew.Product = result;
                itemNew.Value = item.Value;
                result.ProductPrice.Add(itemNew);
            }
            foreach (ProductTitle item in source.ProductTitleCollection)
            {
                ProductTitle itemNew = context.ProductTitle.Create();
                itemNew.IdLanguage = item.IdLanguage;
                itemNew.Product = result;
                itemNew.Title = item.Title;
                result.ProductTitleCollection.Add(itemNew);
            }
            foreach (ProductImage item in source.ImageCollection)
            {
                ProductImage itemNew = context.ProductImage.Create();
                itemNew.Product = result;
                itemNew.Name = item.Name;
                // New Image and ImageMiniature rows are created with their Value copied, so the
                // copy shares no image rows. Each source image must have an Image and a miniature,
                // because both are read.
                itemNew.Image = context.Image.Create();
                itemNew.Image.ImageMiniature = context.ImageMiniature.Create();
                itemNew.Image.ImageMiniature.Value = item.Image.ImageMiniature.Value;
                itemNew.Image.Value = item.Image.Value;
                result.ImageCollection.Add(itemNew);
            }
            foreach (IntegrationAukroOffer item in source.IntegrationAukroOfferCollection)
            {
                IntegrationAukroOffer itemNew = CreateIntegrationAukroOffer(item, context);
                itemNew.Product = result;
                result.IntegrationAukroOfferCollection.Add(itemNew);
            }
            return result;
        }

        /// <summary>
        /// Copies the offer settings and its account, category and shipment template references as
        /// they are, then rebuilds parameters and shipments. Shipments get their Offer back-link;
        /// parameters are added to the collection.
        /// </summary>
        private IntegrationAukroOffer CreateIntegrationAukroOffer(IntegrationAukroOffer source, Context context)
        {
            IntegrationAukroOffer item = context.IntegrationAukroOffer.Create();
            item.PriceStart = source.PriceStart;
            item.PriceBuyNow = source.PriceBuyNow;
            item.DeliveryWhoPays = source.DeliveryWhoPays;
            item.DeliveryAbroad = source.DeliveryAbroad;
            item.PaymentPre = source.PaymentPre;
            item.ShipmentDescription = source.ShipmentDescription;
            item.PropagationBold = source.PropagationBold;
            item.PropagationHighlight = source.PropagationHighlight;
            item.PropagationPrior = source.PropagationPrior;
            item.Unit = source.Unit;
            item.FirstBankAccountNumber = source.FirstBankAccountNumber;
            item.SecondBankAccountNumber = source.SecondBankAccountNumber;
            item.Quantity = source.Quantity;
            item.Form = source.Form;
            item.Length = source.Length;
            item.ListingType = source.ListingType;
            item.IterationType = source.IterationType;
            item.Account = source.Account;
            item.Category = source.Category;
            item.ShipmentTemplate = source.ShipmentTemplate;
            foreach (IntegrationAukroOfferParameter parameter in source.ParameterCollection)
            {
                IntegrationAukroOfferParameter parameterNew = CreateIntegrationAukroOfferParameter(parameter, context);
                item.ParameterCollection.Add(parameterNew);
            }
            foreach (IntegrationAukroOfferShipment shipment in source.ShipmentCollection)
            {
                IntegrationAukroOfferShipment shipmentNew = CreateIntegrationAukroOfferShipment(shipment, context);
                shipmentNew.Offer = item;
                item.ShipmentCollection.Add(shipmentNew);
            }
            return item;
        }

        /// <summary>
        /// Copies the value and category parameter, and recreates each selected option row with the
        /// same ids and option reference.
        /// </summary>
        private IntegrationAukroOfferParameter CreateIntegrationAukroOfferParameter(IntegrationAukroOfferParameter source, Context context)
        {
            IntegrationAukroOfferParameter item = context.IntegrationAukroOfferParameter.Create();
            item.CategoryParameterId = source.CategoryParameterId;
            item.Value = source.Value;
            item.CategoryParameter = source.CategoryParameter;
            foreach (IntegrationAukroOfferParameterOption option in source.OptionCollection)
            {
                IntegrationAukroOfferParameterOption optionNew = context.IntegrationAukroOfferParameterOption.Create();
                optionNew.CategoryParameterId = option.CategoryParameterId;
                optionNew.ParameterId = option.ParameterId;
                optionNew.ParameterOptionId = option.ParameterOptionId;
                optionNew.ParameterOption = option.ParameterOption;
                item.OptionCollection.Add(optionNew);
            }
            return item;
        }

        /// <summary>
        /// Copies both prices and the package count; the Shipment reference itself is shared.
        /// </summary>
        private IntegrationAukroOfferShipment CreateIntegrationAukroOfferShipment(IntegrationAukroOfferShipment source, Context context)
        {
            IntegrationAukroOfferShipment item = context.IntegrationAukroOfferShipment.Create();
            item.PriceFirst = source.PriceFirst;
            item.PriceNext = source.PriceNext;
            item.ItemsInPackage = source.ItemsInPackage;
            item.Shipment = source.Shipment;
            return item;
        }
    }
}
