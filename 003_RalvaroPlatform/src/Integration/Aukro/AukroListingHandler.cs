/*
 * Publishes a stored Aukro offer through the public API and records the resulting listing locally.
 * The constructor builds one HttpClient and logs in to the API before it returns. It then keeps
 * the bearer token on that client for every later request. Execute builds the create-offer request
 * from the offer, the global settings and the materialization handler's parameter models, and
 * sends it. The returned item id goes to Save, which mirrors title, price, images, parameters and
 * shipping into a new IntegrationAukroItem. SaveChanges runs only after Save, so a failed API call
 * adds nothing to the context here.
 */
using Ralvaro.Platform.Database;
using Newtonsoft.Json;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Net.Http;
using System.Net.Http.Headers;
using System.Threading.Tasks;

namespace Ralvaro.Platform.Integration.Aukro
{
    public class AukroListingHandler
    {
        private readonly Database.Context context;
        private readonly AukroClient client;
        private readonly AukroOfferMaterializationHandler materializationHandler;

        public AukroListingHandler(Database.Context context)
        {
            this.context = context;

            // This local HttpClient hides the field of the same name. The bearer header set below
            // goes onto this client, and AukroClient uses it for every call.
            var client = new HttpClient();
            client.DefaultRequestHeaders.Add("X-Aukro-Api-Key", "<aukro-api-key>");
            this.client = new AukroClient(client);
            this.client.BaseUrl = Platform.Properties.Settings.Default.IntegrationAukroPublicApiUrl;

            // Waits synchronously for authentication, so building the handler makes a network call
            // and a failed login throws from the constructor. The login request itself carries
            // only the API key header.
            var accessObject = this.client.AuthenticateAsync(new PublicLoginVM()
            {
                Username = "<aukro-username>",
                Password = "<aukro-password>"
            }).GetAwaiter().GetResult();
            client.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", accessObject.Token);

            this.materializationHandler = new AukroOfferMaterializationHandler(context);
        }

        public async Task Execute(Database.IntegrationAukroOffer offer)
        {
            // Both settings use Single, so exactly one Setting row and one IntegrationAukroSetting
            // row must exist, or this throws before any request is sent.
            var setting = context.Setting.Single();
            var integrationSetting = context.IntegrationAukroSetting.Single();
            var configuration = JsonConvert.DeserializeObject<AukroConfiguration>(setting.IntegrationAukroConfiguration);

            // GetAttributes and GetDuration run inside this initializer, so their lookups and
            // exceptions happen before CreateNewOfferAsync. Convert.ToInt32 rounds a fractional
            // price to the nearest whole number, with ties to even, rather than truncating it.
            // City and post code come from the product's own location when that chain and the
            // value are non-null. Otherwise they come from the export address in the integration
            // settings. Country, shipping template and reexpose type are fixed.
            var request = new PublicApiRequestOfferDto()
            {
                Name = AukroOfferHelper.GetTitle(offer, configuration, setting, context),
                Description = AukroOfferHelper.GetDescription(offer, setting, context),
                CategoryId = offer.Category.Id,
                BuyNowQuantity = AukroOfferHelper.GetQuantity(offer),
                BuyNowPrice = Convert.ToInt32(AukroOfferHelper.GetBuyNowPrice(offer, setting)),
                Attributes = await this.GetAttributes(offer, configuration),
                Location = new PublicApiItemLocationDto()
                {
                    CountryCode = "CZ",
                    City = offer.Product?.IntegrationAukroConfiguration?.Location?.City ?? integrationSetting.ExportCity,
                    PostCode = offer.Product?.IntegrationAukroConfiguration?.Location?.ZipCode ?? integrationSetting.ExportZip
                },
                Duration = this.GetDuration(offer.Length),
                ShippingTemplateId = 143,
                ReexposeType = 2,
                Images = this.GetImages(offer, configuration, setting),
            };

            // The response's ItemId becomes the local item's primary key in Save.
            var response = await client.CreateNewOfferAsync(request);

            // Passing a null start time makes Save stamp the current UTC time.
            this.Save(response.ItemId, null, offer);
            // Persists the new item and every child row Save attached to it in one call.
            this.context.SaveChanges();
        }

        /// <summary>
        /// Builds the local mirror of a listing just created on Aukro. It recomputes title,
        /// description, images and parameters from the offer rather than reading them back from the
        /// API. It links the item to the offer, the product when present, the account and the
        /// category, and saves nothing itself.
        /// </summary>
        private void Save(long itemId, DateTime? startTime, IntegrationAukroOffer offer)
        {
            var setting = context.Setting.First();
            var configuration = JsonConvert.DeserializeObject<AukroConfiguration>(setting.IntegrationAukroConfiguration);

            var item = context.IntegrationAukroItem.Create();
            item.Id = itemId;
            item.IntegrationAukroAccount = offer.Account;
            item.Offer = offer;
            item.Product = offer.Product;
            item.Title = AukroOfferHelper.GetTitle(offer, configuration, setting, context);
            // ToUniversalTime leaves a UTC value as it is and converts a local or unspecified one
            // as local time.
            item.DateStart = (startTime ?? DateTime.UtcNow).ToUniversalTime();
            // Buy-now offers store the buy-now price, all other forms the starting price.
            item.Price = offer.Form == IntegrationAukroOffer.FormType.BUYNOW ? AukroOfferHelper.GetBuyNowPrice(offer, setting) : AukroOfferHelper.GetPrice(offer, setting);
            item.Quantity = AukroOfferHelper.GetQuantity(offer);
            item.IntegrationAukroCategory = offer.Category;
            item.CategoryId = offer.CategoryId;

            offer.Items.Add(item);
            offer.Product?.IntegrationAukroItemCollection.Add(item);

            item.IntegrationAukroItemDescription = this.context.IntegrationAukroItemDescription.Create();
            item.IntegrationAukroItemDescription.Description = AukroOfferHelper.GetDescription(offer, setting, context);
            // Each propagation flag takes the offer's own value, then the product's default, then
            // false.
            item.PropagationBold = offer.PropagationBold ?? offer.Product?.IntegrationAukroOfferPropagationBold ?? false;
            item.PropagationHighlight = offer.PropagationHighlight ?? offer.Product?.IntegrationAukroOfferPropagationHighlight ?? false;
            item.PropagationPrior = offer.PropagationPrior ?? offer.Product?.IntegrationAukroOfferPropagationPrior ?? false;

            //Obrazky
            var imageCollection = AukroOfferHelper.GetImageCollection(offer, configuration, setting).ToList();
            // Sequence is the image's position in the list, so the first image gets 0 and the
            // third gets 2. Convert.ToSByte throws OverflowException once the index passes 127.
            foreach (ProductImage image in imageCollection)
            {
                var itemImage = this.context.IntegrationAukroItemImage.Create();
                itemImage.IntegrationAukroItemId = item.Id;
                itemImage.Image = image.Image;
                itemImage.Sequence = Convert.ToSByte(imageCollection.IndexOf(image));
                item.ImageCollection.Add(itemImage);
            }

            // A non-empty free-text value wins, and option ids are resolved only when the value is
            // null or empty. A parameter with neither is still added, with no value and no
            // options.
            foreach (var offerParameter in this.materializationHandler.GetParameterModelCollection(offer, configuration))
            {
                var itemParameter = this.context.IntegrationAukroItemParameter.Create();
                itemParameter.ItemId = itemId;
                // Single throws unless exactly one category parameter has this id.
                itemParameter.CategoryParameter = this.context.IntegrationAukroCategoryParameter.Single(x => x.Id == offerParameter.CategoryParameterId);

                if (!string.IsNullOrEmpty(offerParameter.Value))
                {
                    itemParameter.Value = offerParameter.Value;
                }
                else if (offerParameter.OptionIdCollection != null)
                {
                    foreach (var ParameterOptionId in offerParameter.OptionIdCollection)
                    {
                        var itemParameterOption = this.context.IntegrationAukroItemParameterOption.Create();
                        itemParameterOption.ItemParameter = itemParameter;
                        // The option must both belong to the category parameter's ParameterId and
                        // have this id, otherwise Single throws.
                        itemParameterOption.ParameterOption = this.context.IntegrationAukroParameterOption.Single(x => (x.ParameterId == itemParameter.CategoryParameter.ParameterId) && (x.Id == ParameterOptionId));
                        itemParameter.OptionCollection.Add(itemParameterOption);
                    }
                }
                item.ParameterCollection.Add(itemParameter);
            }

            //Doprava
            var deliveryModel = this.materializationHandler.GetDeliveryModel(offer);
            // Shipment rows copy the handler's delivery model unchanged. The bank account number
            // is resolved from the offer and the setting by the helper.
            item.BankPaymentEnabled = deliveryModel.BankPaymentEnabled;

            foreach (var shipment in deliveryModel.ShipmentCollection)
            {
                var itemShipment = context.IntegrationAukroItemShipment.Create();
                itemShipment.ItemId = itemId;
                itemShipment.ShipmentId = shipment.ShipmentId;
                itemShipment.FirstPrice = shipment.FirstPrice;
                itemShipment.NextPrice = shipment.NextPrice;
                itemShipment.ItemsInPackage = shipment.ItemsInPackage;
                item.ShipmentCollection.Add(itemShipment);
            }
            item.BankAccountNumber = AukroOfferHelper.GetFirstBankAccountNumber(offer, setting);

            // Adding the root item registers it with the context, and its child rows hang off its
            // collections.
            this.context.IntegrationAukroItem.Add(item);
        }

        /// <summary>
        /// Uses the same helper as Save, so the URLs sent to Aukro and the stored images come from
        /// one source.
        /// </summary>
        private ICollection<PublicApiItemImageDto> GetImages(IntegrationAukroOffer offer, AukroConfiguration configuration, Setting setting)
        {
            return AukroOfferHelper.GetImageCollection(offer, configuration, setting)
                .Select(i => new PublicApiItemImageDto()
                {
                    Url = i.Url
                }).ToList();
        }

        /// <summary>
        /// Maps the offer's length code to the API duration: 0 gives 3, 1 gives 5, 2 gives 7, 3
        /// gives 10 and 4 gives 30. Any other code throws NotImplementedException, which stops
        /// Execute before the offer is sent.
        /// </summary>
        private byte GetDuration(byte length)
        {
            switch (length)
            {
                case 0:
                    return 3;
                case 1:
                    return 5;
                case 2:
                    return 7;
                case 3:
                    return 10;
                case 4:
                    return 30;
                default:
                    throw new NotImplementedException();
            }
        }

        private async Task<ICollection<PublicApiItemAttributeDto>> GetAttributes(IntegrationAukroOffer offer, AukroConfiguration configuration)
        {
            var offerParameterCollection = this.materializationHandler.GetParameterModelCollection(offer, configuration);
            // Requirements are fetched live on every call, so the category's current requirement
            // list decides which attributes go out.
            var attributes = await this.client.GetAttributeRequirementsAsync(offer.Category.Id);
            var attributeCollection = new List<PublicApiItemAttributeDto>();

            foreach (var attribute in attributes.CategoryAttributeRequirementRoot.RequirementCollection)
            {
                // Single throws if the offer has no parameter for a required attribute or has two
                // with that id.
                var offerParameter = offerParameterCollection.ToList().Single(p => p.ParameterId == attribute.Id);

                var attributeDto = new PublicApiItemAttributeDto()
                {
                    AttributeId = offerParameter.ParameterId,
                    AttributeOptionIds = new List<int>()
                };

                // An option-based parameter must carry exactly one option id, because
                // OptionIdCollection.Single() throws on zero or several.
                if (offerParameter.OptionIdCollection != null)
                {
                    var parameterOption = this.context.IntegrationAukroParameterOption.Single(o => o.Id == offerParameter.OptionIdCollection.Single());

                    // When the API lists no options for this attribute, the attribute is left out
                    // of the request entirely.
                    if (attribute.OptionCollection != null && attribute.OptionCollection.Length > 0)
                    {
                        // Local and API options are matched by name, not id. A local option named
                        // Red, with an API list holding OptionId 3 named Red, gives
                        // AttributeOptionIds [3]. A name that is missing from the API list or
                        // repeated in it throws.
                        AukroAttributeOption currentOption = attribute.OptionCollection.Single(o => o.Name == parameterOption.Name);
                        attributeDto.AttributeOptionIds.Add(currentOption.OptionId);
                        attributeCollection.Add(attributeDto);
                    }
                }
                else
                {
                    // A parameter without options sends its text value, which may be null or
                    // empty.
                    attributeDto.AttributeValues = offerParameter.Value;
                    attributeCollection.Add(attributeDto);
                }
            }

            return attributeCollection;
        }
    }
}
