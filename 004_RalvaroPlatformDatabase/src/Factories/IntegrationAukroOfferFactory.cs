/*
 * Builds new, unsaved IntegrationAukroOffer entities through the context's Create calls, in three
 * ways: from stored defaults, from an IntegrationAukroItem, or as a copy of an existing offer. The
 * copy overload starts from the defaults overload. It therefore needs at least one
 * IntegrationAukroAccount row and exactly one Setting row, and then overwrites most scalar fields.
 * Child rows are rebuilt as new child entities attached to the result, not reused from the source.
 */
using System.Linq;

namespace Ralvaro.Platform.Database.Factories
{
    public class IntegrationAukroOfferFactory : IModelFactory<IntegrationAukroOffer>
    {
        public IntegrationAukroOffer Create(Context context)
        {
            var result = context.IntegrationAukroOffer.Create();
            // First throws if the IntegrationAukroAccount table is empty.
            result.Account = context.IntegrationAukroAccount.First();
            // Single throws unless the Setting table holds exactly one row. The default length and
            // both bank account numbers are read from that row.
            var setting = context.Setting.Single();
            result.Length = setting.IntegrationAukroDefaultLength;
            result.FirstBankAccountNumber = setting.IntegrationAukroFirstBankAccountNumber;
            result.SecondBankAccountNumber = setting.IntegrationAukroSecondBankAccountNumber;
            return result;
        }
        public IntegrationAukroOffer Create(IntegrationAukroItem source, Context context)
        {
            var result = context.IntegrationAukroOffer.Create();
            // IdAccount is nullable, and .Value throws InvalidOperationException when the item has
            // no account.
            result.AccountId = source.IdAccount.Value;
            result.Account = source.IntegrationAukroAccount;
            result.CategoryId = source.CategoryId;
            result.Category = source.IntegrationAukroCategory;
            result.Title = source.Title;
            // The item's description entity must be present, or this line throws
            // NullReferenceException.
            result.Description = source.IntegrationAukroItemDescription.Description;
            // Offers built from an item are always buy-now with a fixed length of 4 instead of the
            // Setting default. Both the start price and the buy-now price take the item price.
            result.Form = IntegrationAukroOffer.FormType.BUYNOW;
            result.Length = 4;
            result.PriceStart = source.Price;
            result.PriceBuyNow = source.Price;
            result.Quantity = source.Quantity;
            result.PropagationBold = source.PropagationBold;
            result.PropagationHighlight = source.PropagationHighlight;
            result.PropagationPrior = source.PropagationPrior;
            // Each item image becomes a new offer image that shares the same Image entity and
            // Sequence value.
            foreach (var image in source.ImageCollection)
            {
                var offerImage = context.IntegrationAukroOfferImage.Create();
                offerImage.Image = image.Image;
                offerImage.Sequence = image.Sequence;
                result.ImageCollection.Add(offerImage);
            }
            foreach (var parameter in source.ParameterCollection)
            {
                var offerParameter = context.IntegrationAukroOfferParameter.Create();
                offerParameter.CategoryParameterId = parameter.CategoryParameterId;
                offerParameter.Value = parameter.Value;
                offerParameter.CategoryParameter = parameter.CategoryParameter;
                // Options are copied per parameter, and their category-parameter, parameter and
                // option ids are kept as they stand.
                foreach (var option in parameter.OptionCollection)
                {
                    var offerParameterOption = context.IntegrationAukroOfferParameterOption.Create();
                    offerParameterOption.CategoryParameterId = option.CategoryParameterId;
                    offerParameterOption.ParameterId = option.ParameterId;
                    offerParameterOption.ParameterOptionId = option.ParameterOptionId;
                    offerParameterOption.ParameterOption = option.ParameterOption;
                    offerParameter.OptionCollection.Add(offerParameterOption);
                }
                result.ParameterCollection.Add(offerParameter);
            }
            foreach (var shipment in source.ShipmentCollection)
            {
                var offerShipment = context.IntegrationAukroOfferShipment.Create();
                offerShipment.ShipmentId = shipment.ShipmentId;
                // The shipment entity is looked up by id with Find. Find can return an already
                // tracked instance without a query, or null if no row matches.
                offerShipment.Shipment = context.IntegrationAukroShipment.Find(shipment.ShipmentId);
                // The item's FirstPrice and NextPrice map to PriceFirst and PriceNext on the offer
                // shipment.
                offerShipment.PriceFirst = shipment.FirstPrice;
                offerShipment.PriceNext = shipment.NextPrice;
                offerShipment.ItemsInPackage = shipment.ItemsInPackage;
                result.ShipmentCollection.Add(offerShipment);
            }
            return result;
        }
        public IntegrationAukroOffer Create(IntegrationAukroOffer source, Context context)
        {
            // Starting from the defaults overload sets the account, length and bank numbers first.
            // Length and bank numbers are then overwritten from the source. The account stays the
            // first account from the table, not the source's, and AccountId is not set.
            var result = Create(context);

            result.CategoryId = source.CategoryId;
            result.IdShipmentTemplate = source.IdShipmentTemplate;
            result.Title = source.Title;
            result.Description = source.Description;
            result.PriceStart = source.PriceStart;
            result.PriceBuyNow = source.PriceBuyNow;
            result.Quantity = source.Quantity;
            result.Date = source.Date;
            result.Length = source.Length;
            result.Unit = source.Unit;
            result.Form = source.Form;
            result.DeliveryWhoPays = source.DeliveryWhoPays;
            result.DeliveryAbroad = source.DeliveryAbroad;
            result.PaymentPre = source.PaymentPre;
            result.ShipmentDescription = source.ShipmentDescription;
            result.PropagationBold = source.PropagationBold;
            result.PropagationHighlight = source.PropagationHighlight;
            result.PropagationPrior = source.PropagationPrior;
            result.FirstBankAccountNumber = source.FirstBankAccountNumber;
            result.SecondBankAccountNumber = source.SecondBankAccountNumber;
            result.Category = source.Category;
            result.ShipmentTemplate = source.ShipmentTemplate;

            // Unlike the item overload, this copy brings over no images, only parameters with
            // their options and shipments.
            foreach (var parameter in source.ParameterCollection)
            {
                var offerParameter = context.IntegrationAukroOfferParameter.Create();
                offerParameter.CategoryParameterId = parameter.CategoryParameterId;
                offerParameter.Value = parameter.Value;
                offerParameter.CategoryParameter = parameter.CategoryParameter;
                foreach (var option in parameter.OptionCollection)
                {
                    var offerParameterOption = context.IntegrationAukroOfferParameterOption.Create();
                    offerParameterOption.CategoryParameterId = option.CategoryParameterId;
                    offerParameterOption.ParameterId = option.ParameterId;
                    offerParameterOption.ParameterOptionId = option.ParameterOptionId;
                    offerParameterOption.ParameterOption = option.ParameterOption;
                    offerParameter.OptionCollection.Add(offerParameterOption);
                }
                result.ParameterCollection.Add(offerParameter);
            }

            foreach (var offerShipment in source.ShipmentCollection)
            {
                var shipment = context.IntegrationAukroOfferShipment.Create();
                // Each new shipment is filled by Load, which is given the name
                // shop_aukro_offer_shipment, the source shipment and the context. This replaces
                // field-by-field copying as done in the item overload.
                shipment.Load("shop_aukro_offer_shipment", offerShipment, context);
                result.ShipmentCollection.Add(shipment);
            }
            return result;
        }
    }
}
