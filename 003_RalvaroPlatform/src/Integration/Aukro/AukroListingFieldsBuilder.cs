using Ralvaro.Platform.Database;
using Ralvaro.Platform.Integration.Aukro.cz.aukro.webapi;
using Newtonsoft.Json;
using System;
using System.Collections.Generic;
using System.Linq;

namespace Ralvaro.Platform.Integration.Aukro
{
    /// <summary>
    /// Builds the sell form fields of a new listing from an offer; each Add call appends its fields
    /// to Result. Values come from the same helpers that record the created item, so the sent
    /// listing and the stored item agree.
    /// </summary>
    public class AukroListingFieldsBuilder
    {
        // Sell form field ids beside those of SellFormField.
        private const int StartTimeField = 3;
        private const int LengthField = 4;
        private const int CountryField = 9;
        private const int RegionField = 10;
        private const int CityField = 11;
        private const int WhoPaysDeliveryField = 12;
        private const int DeliveryAbroadField = 13;
        private const int PaymentField = 14;
        private const int FirstImageField = 16;
        private const int ImageFieldCount = 8;
        private const int ShipmentDescriptionField = 27;
        private const int UnitField = 28;
        private const int SaleFormatField = 29;
        private const int IterationField = 30;
        private const int ZipField = 32;
        private const int FirstBankAccountField = 33;
        private const int SecondBankAccountField = 34;

        // Propagation field bits.
        private const int PropagationBold = 1;
        private const int PropagationHighlight = 4;
        private const int PropagationPrior = 8;

        private readonly IntegrationAukroOffer offer;
        private readonly Context context;
        private readonly Setting setting;
        private readonly AukroConfiguration configuration;
        private readonly AukroOfferMaterializationHandler materializationHandler;
        private readonly List<FieldsValue> result = new List<FieldsValue>();

        public IEnumerable<FieldsValue> Result
        {
            get { return result; }
        }

        public AukroListingFieldsBuilder(IntegrationAukroOffer offer, Context context)
        {
            this.offer = offer;
            this.context = context;
            setting = context.Setting.First();
            configuration = JsonConvert.DeserializeObject<AukroConfiguration>(setting.IntegrationAukroConfiguration);
            materializationHandler = new AukroOfferMaterializationHandler(context);
        }

        public void AddCategoryField()
        {
            AddInt((int)SellFormField.Category, offer.Category.Id);
        }

        public void AddDescriptionField()
        {
            AddString((int)SellFormField.Description, AukroOfferHelper.GetDescription(offer, setting, context));
        }

        public void AddTitleField()
        {
            AddString((int)SellFormField.Title, AukroOfferHelper.GetTitle(offer, configuration, setting, context));
        }

        public void AddQuantityField()
        {
            AddInt((int)SellFormField.Quantity, AukroOfferHelper.GetQuantity(offer));
            AddInt(UnitField, offer.Unit);
        }

        /// <summary>
        /// Relisting: 0 none, 1 with the starting quantity, 2 with the remaining quantity.
        /// </summary>
        public void AddIterationField()
        {
            AddInt(IterationField, (int)offer.IterationType);
        }

        /// <summary>
        /// Who pays, bank payment, shipping abroad and the shipping note, then the prices of each
        /// shipment under the field ids its definition names; a price without a field id is not
        /// sent.
        /// </summary>
        public void AddDeliveryFields()
        {
            var delivery = materializationHandler.GetDeliveryModel(offer);

            AddInt(WhoPaysDeliveryField, offer.DeliveryWhoPays ? 1 : 0);
            AddInt(PaymentField, delivery.BankPaymentEnabled ? 1 : 0);
            AddInt(DeliveryAbroadField, delivery.InternationalShippingEnabled ? 1 : 0);
            AddString(ShipmentDescriptionField, offer.ShipmentDescription);

            foreach (var shipmentModel in delivery.ShipmentCollection)
            {
                var shipment = context.IntegrationAukroShipment.Find(shipmentModel.ShipmentId);

                if (shipment.FirstPriceFieldId.HasValue)
                {
                    result.Add(new FieldsValue { fid = shipment.FirstPriceFieldId.Value, fvalueFloat = shipmentModel.FirstPrice });
                }
                if (shipment.NextPriceFieldId.HasValue)
                {
                    result.Add(new FieldsValue { fid = shipment.NextPriceFieldId.Value, fvalueFloat = shipmentModel.NextPrice });
                }
                if (shipment.ItemsInPackageFieldId.HasValue)
                {
                    AddInt(shipment.ItemsInPackageFieldId.Value, shipmentModel.ItemsInPackage);
                }
            }
        }

        /// <summary>
        /// The parameter id is the field id. Options are sent as the sum of their ids (one option
        /// is its id), numbers by the parameter's type, anything else as text.
        /// </summary>
        public void AddParameterFields()
        {
            foreach (var parameter in materializationHandler.GetParameterModelCollection(offer, configuration))
            {
                if (parameter.OptionIdCollection != null)
                {
                    AddInt(parameter.ParameterId, parameter.OptionIdCollection.Sum());
                    continue;
                }

                switch (context.IntegrationAukroCategoryParameter.Find(parameter.CategoryParameterId).Parameter.Type)
                {
                    case IntegrationAukroParameterType.INTEGER_TYPE:
                        AddInt(parameter.ParameterId, int.Parse(parameter.Value));
                        break;
                    case IntegrationAukroParameterType.FLOAT_TYPE:
                        result.Add(new FieldsValue { fid = parameter.ParameterId, fvalueFloat = float.Parse(parameter.Value, System.Globalization.CultureInfo.InvariantCulture) });
                        break;
                    default:
                        AddString(parameter.ParameterId, parameter.Value);
                        break;
                }
            }
        }

        /// <summary>
        /// Buy-now offers send the buy-now price in the shop format; auctions (also with buy-now) the
        /// starting price, with a buy-now price only when the offer sets one.
        /// </summary>
        public void AddPriceFields()
        {
            if (offer.Form == IntegrationAukroOffer.FormType.BUYNOW)
            {
                AddInt(SaleFormatField, 1);
                AddFloat((int)SellFormField.BuyNowPrice, AukroOfferHelper.GetBuyNowPrice(offer, setting));
            }
            else
            {
                AddInt(SaleFormatField, 0);
                AddFloat((int)SellFormField.StartingPrice, AukroOfferHelper.GetPrice(offer, setting));
                if (offer.PriceBuyNow.HasValue)
                {
                    AddFloat((int)SellFormField.BuyNowPrice, offer.PriceBuyNow.Value);
                }
            }
        }

        /// <summary>
        /// An offer's own flag wins over its product's, as when the item is recorded.
        /// </summary>
        public void AddPropagationFields()
        {
            var value = 0;
            if (offer.PropagationBold ?? offer.Product?.IntegrationAukroOfferPropagationBold ?? false)
            {
                value += PropagationBold;
            }
            if (offer.PropagationHighlight ?? offer.Product?.IntegrationAukroOfferPropagationHighlight ?? false)
            {
                value += PropagationHighlight;
            }
            if (offer.PropagationPrior ?? offer.Product?.IntegrationAukroOfferPropagationPrior ?? false)
            {
                value += PropagationPrior;
            }
            AddInt((int)SellFormField.Propagation, value);
        }

        /// <summary>
        /// Images fill the image fields in order; one whose content cannot be had is skipped.
        /// </summary>
        public void AddImageFields()
        {
            var fid = FirstImageField;
            foreach (var image in AukroOfferHelper.GetImageCollection(offer, configuration, setting).Take(ImageFieldCount))
            {
                var content = AukroOfferHelper.GetImageContent(image);
                if (content != null)
                {
                    result.Add(new FieldsValue { fid = fid++, fvalueImage = content });
                }
            }
        }

        /// <summary>
        /// Location from the Aukro settings row and the bank accounts of the offer or the settings.
        /// </summary>
        public void AddSellerFields()
        {
            var integrationSetting = context.IntegrationAukroSetting.First();

            AddInt(CountryField, integrationSetting.DefaultCountryId);
            AddInt(RegionField, integrationSetting.ExportIdRegion);
            AddString(CityField, integrationSetting.ExportCity);
            AddString(ZipField, integrationSetting.ExportZip);
            AddString(FirstBankAccountField, AukroOfferHelper.GetFirstBankAccountNumber(offer, setting));
            AddString(SecondBankAccountField, !string.IsNullOrEmpty(offer.SecondBankAccountNumber) ? offer.SecondBankAccountNumber : setting.IntegrationAukroSecondBankAccountNumber);
        }

        /// <summary>
        /// The length code as stored; a start time only when one is given (else the listing starts
        /// at once), as a Unix time.
        /// </summary>
        public void AddTimeFields(DateTime? startTime)
        {
            if (startTime.HasValue)
            {
                result.Add(new FieldsValue { fid = StartTimeField, fvalueDatetime = DateTimeHelper.DateTimeToUnixTimestamp(startTime.Value.ToUniversalTime()) });
            }
            AddInt(LengthField, offer.Length);
        }

        private void AddInt(int fid, int value)
        {
            result.Add(new FieldsValue { fid = fid, fvalueInt = value });
        }

        private void AddFloat(int fid, decimal value)
        {
            result.Add(new FieldsValue { fid = fid, fvalueFloat = (float)value });
        }

        /// <summary>
        /// Empty text is not sent.
        /// </summary>
        private void AddString(int fid, string value)
        {
            if (!string.IsNullOrEmpty(value))
            {
                result.Add(new FieldsValue { fid = fid, fvalueString = value });
            }
        }
    }
}
