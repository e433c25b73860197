/*
 * Lists one offer on Aukro and records the result locally. Execute first builds the listing fields
 * from the offer, then sends them to the service's check call, then to the create call, which
 * returns the new item id. After that it writes a local IntegrationAukroItem snapshot of what was
 * listed. The snapshot is only added to the shared Context; persisting it is left to whoever saves
 * the context. The check call's returned string is discarded, so only an exception thrown by the
 * service call stops the export.
 */
using Ralvaro.Platform.Database;
using Ralvaro.Platform.Integration.Aukro.cz.aukro.webapi;
using Newtonsoft.Json;
using System;
using System.Collections.Generic;
using System.Linq;

namespace Ralvaro.Platform.Integration.Aukro
{
    public class AukroOfferListingHandler
    {
        #region Properties (3) 

        /// <summary>
        /// Shared with the fields builder, the materialization handler and Save, so all of them
        /// work against the same tracked entities.
        /// </summary>
        private readonly Context context;

        private readonly serviceService Service;

        private readonly AukroOfferMaterializationHandler MaterializationHandler;
        #endregion Properties 

        #region Constructors (1) 

        public AukroOfferListingHandler(serviceService service, Context context)
        {
            this.context = context;

            Service = service;
            // Built on the same context, so the parameters and delivery it produces refer to the
            // entities Save attaches.
            MaterializationHandler = new AukroOfferMaterializationHandler(context);
        }

        #endregion Constructors 

        #region Methods (5) 

        // Public Methods (1) 

        public long Execute(string SessionString, IntegrationAukroOffer offer, DateTime? startTime = null)
        {
            // The start time given here is used both for the listing fields and for the stored
            // DateStart.
            var fields = GetInputFields(offer, startTime);

            Check(SessionString, fields);
            long itemId = Export(SessionString, fields);

            // A one-time offer is switched to None only after Export returns. If the check or
            // export throws, it stays OneTime.
            if(offer.ListingType == IntegrationAukroOfferListingType.OneTime)
            {
                offer.ListingType = IntegrationAukroOfferListingType.None;
            }

            Save(itemId, startTime, offer);

            return itemId;
        }
        // Private Methods (4) 

        private IEnumerable<FieldsValue> GetInputFields(IntegrationAukroOffer offer, DateTime? startTime)
        {
            // The builder accumulates fields in the order these calls are made; Result returns
            // them.
            var builder = new AukroListingFieldsBuilder(offer, context);

            builder.AddCategoryField();
            builder.AddDeliveryFields();
            builder.AddDescriptionField();
            builder.AddParameterFields();
            builder.AddPriceFields();
            builder.AddPropagationFields();
            builder.AddImageFields();
            builder.AddSellerFields();
            builder.AddTimeFields(startTime);
            builder.AddTitleField();
            builder.AddQuantityField();
            builder.AddIterationField();

            return builder.Result;
        }

        /// <summary>
        /// Validates the fields with no variants or tags. The listing-accept and price-plan outputs
        /// are ignored.
        /// </summary>
        private string Check(string SessionString, IEnumerable<FieldsValue> Fields)
        {
            VariantStruct[] variantArray = null;
            TagNameStruct[] tags = null;
            string listingAccept;
            int itemPricePlan;
            return Service.doCheckNewAuctionExt(SessionString, Fields.ToArray(), variantArray, tags, out listingAccept, out itemPricePlan);
        }

        private long Export(string SessionString, IEnumerable<FieldsValue> Fields)
        {
            VariantStruct[] variantArray = null;
            TagNameStruct[] tags = null;
            string listingAccept;
            int itemPricePlan;
            // Submits the same fields as Check and returns the id of the created listing, which
            // Save uses as the local item's key.
            return Service.doNewAuctionExt(SessionString, Fields.ToArray(), 0, false, 0, false, null, variantArray, tags, out listingAccept, out itemPricePlan);
        }

        private void Save(long itemId, DateTime? startTime, IntegrationAukroOffer offer)
        {
            // Uses the first Setting row and the Aukro configuration stored as JSON in it. The
            // helper getters are called with these, so the stored values match those derived for
            // the fields.
            var setting = context.Setting.First();

            var configuration = JsonConvert.DeserializeObject<AukroConfiguration>(setting.IntegrationAukroConfiguration);

            var item = context.IntegrationAukroItem.Create();
            item.Id = itemId;
            item.IntegrationAukroAccount = offer.Account;
            item.Offer = offer;
            item.Product = offer.Product;
            item.Title = AukroOfferHelper.GetTitle(offer, configuration, setting, context);
            // A supplied start time is converted to UTC, and an Unspecified kind is treated as
            // local. Without one, the current UTC time is recorded.
            item.DateStart = startTime.HasValue ? startTime.Value.ToUniversalTime() : DateTime.UtcNow;

            // Buy-now offers store the buy-now price, other forms the start price. Both getters
            // throw when no price can be derived.
            if (offer.Form == IntegrationAukroOffer.FormType.BUYNOW)
            {
                item.Price = AukroOfferHelper.GetBuyNowPrice(offer, setting);
            }
            else
            {
                item.Price = AukroOfferHelper.GetPrice(offer, setting);
            }

            item.Quantity = AukroOfferHelper.GetQuantity(offer);
            item.IntegrationAukroCategory = offer.Category;
            item.CategoryId = offer.CategoryId;

            // The item is linked from both the offer and, when present, the product, so it appears
            // in both collections before saving.
            offer.Items.Add(item);

            if (offer.Product != null)
            {
                offer.Product.IntegrationAukroItemCollection.Add(item);
            }

            item.IntegrationAukroItemDescription = context.IntegrationAukroItemDescription.Create();
            item.IntegrationAukroItemDescription.Description = AukroOfferHelper.GetDescription(offer, setting, context);

            // An explicit offer flag wins. Otherwise the product's default is used, and with no
            // product the flag is false.
            item.PropagationBold = offer.PropagationBold ?? (offer.Product == null ? false : offer.Product.IntegrationAukroOfferPropagationBold);
            item.PropagationHighlight = offer.PropagationHighlight ?? (offer.Product == null ? false : offer.Product.IntegrationAukroOfferPropagationHighlight);
            item.PropagationPrior = offer.PropagationPrior ?? (offer.Product == null ? false : offer.Product.IntegrationAukroOfferPropagationPrior);

            // The list is materialized so IndexOf gives each image its zero-based position as
            // Sequence. Up to 24 images fit easily in Int16.
            var itemImageCollection = AukroOfferHelper.GetImageCollection(offer, configuration, setting).ToList();

            foreach (var image in itemImageCollection)
            {
                var itemImage = context.IntegrationAukroItemImage.Create();
                itemImage.IntegrationAukroItemId = item.Id;
                itemImage.Image = image.Image;
                itemImage.Sequence = Convert.ToInt16(itemImageCollection.IndexOf(image));

                item.ImageCollection.Add(itemImage);
            }

            // A non-empty text Value is stored instead of options. Options are resolved by id
            // within the item's parameter, and Single throws unless exactly one option row
            // matches.
            foreach (var offerParameter in MaterializationHandler.GetParameterModelCollection(offer, configuration))
            {
                var itemParameter = context.IntegrationAukroItemParameter.Create();
                itemParameter.ItemId = itemId;
                itemParameter.CategoryParameter = context.IntegrationAukroCategoryParameter.Single(x => x.Id == offerParameter.CategoryParameterId);

                if (!string.IsNullOrEmpty(offerParameter.Value))
                {
                    itemParameter.Value = offerParameter.Value;
                }
                else if (offerParameter.OptionIdCollection != null)
                {
                    foreach (var ParameterOptionId in offerParameter.OptionIdCollection)
                    {
                        var itemParameterOption = context.IntegrationAukroItemParameterOption.Create();
                        itemParameterOption.ItemParameter = itemParameter;
                        itemParameterOption.ParameterOption = context.IntegrationAukroParameterOption.Single(x => x.ParameterId == itemParameter.CategoryParameter.ParameterId && x.Id == ParameterOptionId);

                        itemParameter.OptionCollection.Add(itemParameterOption);
                    }
                }

                item.ParameterCollection.Add(itemParameter);
            }

            // Shipments are copied one to one, keeping their prices and package sizes.
            var deliveryModel = MaterializationHandler.GetDeliveryModel(offer);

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

            // The item is only added to the context; nothing is saved here.
            context.IntegrationAukroItem.Add(item);
        }

        #endregion Methods 
    }
}
