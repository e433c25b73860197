/*
 * Builds the delivery settings and the parameter list for an Aukro offer from the offer, its
 * product, and definition data read through a repository built once per handler from the given
 * context. GetDeliveryModel tries a fixed fallback chain and stops at the first source that
 * applies: the offer's template, the offer's own shipments, the product's templates, its
 * delivery-and-payment pairs, its delivery types, the default delivery types, and then the first
 * stored template. If none applies, it throws. GetParameterModelCollection yields one model per
 * category parameter that ends up with a value. Two option helpers choose select values with the
 * same precedence: offer options, category mapping from configuration, global parameter, product
 * parameter, then the parameter's default option.
 */
using Ralvaro.Platform.Database;
using System;
using System.Collections.Generic;
using System.Linq;

namespace Ralvaro.Platform.Integration.Aukro
{
    public class AukroOfferMaterializationHandler
    {
        private readonly Context context;

        /// <summary>
        /// Every lookup on delivery-and-payment pairs, delivery types, templates and global
        /// parameters goes through this one instance.
        /// </summary>
        private readonly DefinitionCachedRepository definitionRepository;

        public AukroOfferMaterializationHandler(Context context)
        {
            this.context = context;
            // The repository is created from the same context the handler receives, so definitions
            // and offer entities come from one source.
            this.definitionRepository = new DefinitionCachedRepository(context);
        }

        public AukroOfferDeliveryModel GetDeliveryModel(IntegrationAukroOffer offer)
        {
            // The order of these checks is the precedence: the first source that applies returns,
            // and later sources are never consulted.
            if (offer.ShipmentTemplate != null)
            {
                return this.GetDeliveryModel(offer.ShipmentTemplate);
            }
            else if (offer.ShipmentCollection.Any())
            {
                // ShipmentCollection is a lazy LINQ projection and is evaluated only when the
                // model is enumerated. If the prices are decimal or double, Convert.ToInt32 rounds
                // half to even, so 12.5 becomes 12 and 13.5 becomes 14.
                return new AukroOfferDeliveryModel
                {
                    BankPaymentEnabled = offer.PaymentPre,
                    InternationalShippingEnabled = offer.DeliveryAbroad,
                    ShipmentCollection = offer.ShipmentCollection.Select(x =>
                        new AukroOfferShipmentModel
                        {
                            ShipmentId = x.ShipmentId,
                            FirstPrice = Convert.ToInt32(x.PriceFirst),
                            NextPrice = Convert.ToInt32(x.PriceNext),
                            ItemsInPackage = x.ItemsInPackage
                        })
                };
            }
            else if (offer.Product != null)
            {
                // The parent product's template is checked before the product's own. A variant
                // with a parent template therefore ignores its own template.
                if (offer.Product.ParentProduct != null && offer.Product.ParentProduct.IntegrationAukroOfferShipmentTemplate != null)
                {
                    return this.GetDeliveryModel(offer.Product.ParentProduct.IntegrationAukroOfferShipmentTemplate);
                }
                else if (offer.Product.IntegrationAukroOfferShipmentTemplate != null)
                {
                    return this.GetDeliveryModel(offer.Product.IntegrationAukroOfferShipmentTemplate);
                }
                else if (offer.Product.DeliveryAndPaymentTypeCollection.Any())
                {
                    List<AukroOfferShipmentModel> shipmentCollection = new List<AukroOfferShipmentModel>();
                    // Once the product has any delivery-and-payment pairs, this branch returns
                    // even if no pair qualifies. In that case ShipmentCollection is empty and the
                    // later fallbacks are not reached.
                    foreach (ProductDeliveryAndPaymentType productDeliveryAndPaymentType in offer.Product.DeliveryAndPaymentTypeCollection)
                    {
                        // When the repository holds no delivery-and-payment definitions, every
                        // iteration adds nothing and the result is an empty shipment list.
                        if (this.definitionRepository.DeliveryAndPaymentType.Any())
                        {
                            // SingleOrDefault throws InvalidOperationException if two definitions
                            // share the same delivery and payment type ids.
                            DeliveryAndPaymentType deliveryAndPaymentType = this.definitionRepository.DeliveryAndPaymentType.SingleOrDefault(x => x.DeliveryTypeId == productDeliveryAndPaymentType.DeliveryTypeId && x.PaymentTypeId == productDeliveryAndPaymentType.PaymentTypeId);
                            // Only pairs whose Aukro shipment has a FirstPriceFieldId are sent;
                            // other pairs are silently skipped.
                            if (deliveryAndPaymentType != null && deliveryAndPaymentType.IntegrationAukroShipment.FirstPriceFieldId.HasValue)
                            {
                                // Each product-level value overrides the shipment setting. Only
                                // when the override is null is the setting's nullable value read,
                                // and .Value then throws if it is also null. For example, Cost 50
                                // gives FirstPrice 50, while Cost null with a setting FirstPrice
                                // of 80 gives 80.
                                IntegrationAukroShipmentSetting shipmentSetting = deliveryAndPaymentType.IntegrationAukroShipment.Setting;

                                shipmentCollection.Add(new AukroOfferShipmentModel
                                {
                                    ShipmentId = deliveryAndPaymentType.IntegrationAukroShipmentId,
                                    FirstPrice = productDeliveryAndPaymentType.Cost ?? shipmentSetting.FirstPrice.Value,
                                    NextPrice = productDeliveryAndPaymentType.IntegrationAukroShipmentNextPrice ?? shipmentSetting.NextPrice.Value,
                                    ItemsInPackage = productDeliveryAndPaymentType.IntegrationAukroShipmentItemsInPackage ?? shipmentSetting.ItemsInPackage.Value
                                });
                            }
                        }
                    }

                    // In this branch bank payment is always on and international shipping always
                    // off; they are not taken from the product.
                    return new AukroOfferDeliveryModel
                    {
                        BankPaymentEnabled = true,
                        InternationalShippingEnabled = false,
                        ShipmentCollection = shipmentCollection
                    };
                }

                // This is reached only when the product has no template on itself or its parent
                // and no delivery-and-payment pairs.
                List<ProductDeliveryType> productDeliveryTypeCollection = offer.Product.DeliveryTypeCollection.ToList();
                if (productDeliveryTypeCollection.Any())
                {
                    var shipmentCollection = new List<AukroOfferShipmentModel>();
                    foreach (ProductDeliveryType productDeliveryType in productDeliveryTypeCollection)
                    {
                        foreach (IntegrationAukroShipmentDeliveryType shipmentDeliveryType in productDeliveryType.DeliveryType.IntegrationAukroShipmentCollection)
                        {
                            // Deduplicates by shipment. The first delivery type, in collection
                            // order, that links to a shipment sets its price, and later links to
                            // the same shipment are skipped.
                            if (!shipmentCollection.Any(x => x.ShipmentId == shipmentDeliveryType.ShipmentId))
                            {
                                // The price is the weight-based delivery cost plus the shipment
                                // setting's AdditionalCost, or plus 0 when there is no setting.
                                // For example, a cost of 100 with an AdditionalCost of 20 gives
                                // FirstPrice 120. NextPrice 0 and ItemsInPackage 10 are fixed.
                                int cost = this.GetProductDeliveryTypeCost(offer.Product, productDeliveryType.DeliveryType);
                                shipmentCollection.Add(new AukroOfferShipmentModel
                                {
                                    ShipmentId = shipmentDeliveryType.IntegrationAukroShipment.Id,
                                    FirstPrice = cost + (shipmentDeliveryType.IntegrationAukroShipment.Setting?.AdditionalCost ?? 0),
                                    NextPrice = 0,
                                    ItemsInPackage = 10
                                });
                            }
                        }
                    }

                    // An empty result is possible if none of the delivery types link to a
                    // shipment. It is still returned, without falling back to the default delivery
                    // types.
                    return new AukroOfferDeliveryModel
                    {
                        BankPaymentEnabled = true,
                        InternationalShippingEnabled = false,
                        ShipmentCollection = shipmentCollection
                    };
                }

                // This is the last product-based fallback: delivery types flagged as Aukro
                // defaults. Unlike the product-delivery-type branch, it keeps only shipments that
                // have a FirstPriceFieldId.
                List<DeliveryType> defaultDeliveryTypeCollection = this.definitionRepository.DeliveryType.Where(x => x.IntegrationAukroDefault).ToList();
                if (defaultDeliveryTypeCollection.Any())
                {
                    var shipmentCollection = new List<AukroOfferShipmentModel>();
                    foreach (DeliveryType defaultDeliveryType in defaultDeliveryTypeCollection)
                    {
                        IEnumerable<IntegrationAukroShipmentDeliveryType> shipmentDeliveryTypes = defaultDeliveryType.IntegrationAukroShipmentCollection
                            .Where(x => x.IntegrationAukroShipment.FirstPriceFieldId.HasValue);
                        foreach (IntegrationAukroShipmentDeliveryType shipmentDeliveryType in shipmentDeliveryTypes)
                        {
                            if (!shipmentCollection.Any(x => x.ShipmentId == shipmentDeliveryType.ShipmentId))
                            {
                                // The cost still uses the product's parcel weight, even though the
                                // delivery type comes from the defaults rather than the product.
                                int cost = this.GetProductDeliveryTypeCost(offer.Product, defaultDeliveryType);
                                shipmentCollection.Add(new AukroOfferShipmentModel
                                {
                                    ShipmentId = shipmentDeliveryType.IntegrationAukroShipment.Id,
                                    FirstPrice = cost + (shipmentDeliveryType.IntegrationAukroShipment.Setting?.AdditionalCost ?? 0),
                                    NextPrice = 0,
                                    ItemsInPackage = 10
                                });
                            }
                        }
                    }

                    // Any default delivery type leads to a return here, even one with an empty
                    // shipment list, so the template fallback below is skipped.
                    return new AukroOfferDeliveryModel
                    {
                        BankPaymentEnabled = true,
                        InternationalShippingEnabled = false,
                        ShipmentCollection = shipmentCollection
                    };
                }
            }

            // This is reached when the offer has no template and no own shipments, and either it
            // has no product or the product has no template and no delivery sources at all. The
            // first template in repository order is used.
            if (this.definitionRepository.IntegrationAukroShipmentTemplate.Any())
            {
                return this.GetDeliveryModel(this.definitionRepository.IntegrationAukroShipmentTemplate.First());
            }

            // No template exists anywhere, so the caller must handle this exception.
            throw new InvalidOperationException("No delivery settings are available for the offer.");
        }

        /// <summary>
        /// This is an iterator, so nothing runs until enumeration, and each enumeration repeats all
        /// lookups. Parameter types outside the four handled cases yield nothing.
        /// </summary>
        public IEnumerable<AukroOfferParameterModel> GetParameterModelCollection(IntegrationAukroOffer offer, AukroConfiguration configuration)
        {
            foreach (IntegrationAukroCategoryParameter categoryParameter in offer.Category.GetParameterFields())
            {
                // The offer's stored parameter is matched by == on the category parameter object.
                // It may be null, and the helpers below repeat this lookup.
                IntegrationAukroOfferParameter offerParameter = offer.ParameterCollection.FirstOrDefault(x => x.CategoryParameter == categoryParameter);
                switch (categoryParameter.Parameter.Type)
                {
                    case IntegrationAukroParameterType.FLOAT_TYPE:
                        {
                            // Float values are passed through as the stored string without parsing
                            // or formatting.
                            if (offerParameter != null && !string.IsNullOrEmpty(offerParameter.Value))
                            {
                                yield return new AukroOfferParameterModel
                                {
                                    CategoryParameterId = categoryParameter.Id,
                                    ParameterId = categoryParameter.Parameter.Id,
                                    Value = offerParameter.Value
                                };
                            }

                            break;
                        }
                    case IntegrationAukroParameterType.INTEGER_TYPE:
                        {
                            // Integer precedence is: the offer's own value; then the product code
                            // for parameter id 18152 if configuration enables it; then the product
                            // EAN for parameter id 602. The second check reads configuration
                            // without a null test, so configuration must be present once the offer
                            // value is empty.
                            if (offerParameter != null && !string.IsNullOrEmpty(offerParameter.Value))
                            {
                                yield return new AukroOfferParameterModel
                                {
                                    CategoryParameterId = categoryParameter.Id,
                                    ParameterId = categoryParameter.Parameter.Id,
                                    Value = offerParameter.Value
                                };
                            }
                            else if (configuration.UseProductCodeAsParameter && categoryParameter.ParameterId == 18152 && offer.Product != null && !string.IsNullOrEmpty(offer.Product.Code))
                            {
                                yield return new AukroOfferParameterModel
                                {
                                    CategoryParameterId = categoryParameter.Id,
                                    ParameterId = categoryParameter.Parameter.Id,
                                    Value = offer.Product.Code
                                };
                            }
                            else if (categoryParameter.ParameterId == 602 && offer.Product != null && !string.IsNullOrEmpty(offer.Product.EAN))
                            {
                                yield return new AukroOfferParameterModel
                                {
                                    CategoryParameterId = categoryParameter.Id,
                                    ParameterId = categoryParameter.Parameter.Id,
                                    Value = offer.Product.EAN
                                };
                            }

                            break;
                        }
                    case IntegrationAukroParameterType.SELECT_ONE:
                        {
                            // A single option is sent as a one-element id array. A null result
                            // means the parameter is omitted.
                            var value = this.GetSelectedParameterOption(offer, categoryParameter, configuration);
                            if (value != null)
                            {
                                yield return new AukroOfferParameterModel
                                {
                                    CategoryParameterId = categoryParameter.Id,
                                    ParameterId = categoryParameter.Parameter.Id,
                                    OptionIdCollection = new int[] { value.Id }
                                };
                            }

                            break;
                        }
                    case IntegrationAukroParameterType.SELECT_MANY:
                        {
                            var valueCollection = this.GetSelectedParameterOptionCollection(offer, categoryParameter, configuration);
                            // Null and empty results are treated alike: the parameter is omitted
                            // from the output.
                            if (valueCollection != null && valueCollection.Any())
                            {
                                yield return new AukroOfferParameterModel
                                {
                                    CategoryParameterId = categoryParameter.Id,
                                    ParameterId = categoryParameter.Parameter.Id,
                                    OptionIdCollection = valueCollection.Select(x => x.Id).ToList()
                                };
                            }

                            break;
                        }
                }
            }
        }

        /// <summary>
        /// Maps a stored template the same way the offer's own shipments are mapped, with the same
        /// lazy projection and rounding.
        /// </summary>
        private AukroOfferDeliveryModel GetDeliveryModel(IntegrationAukroShipmentTemplate shipmentTemplate)
        {
            return new AukroOfferDeliveryModel
            {
                BankPaymentEnabled = shipmentTemplate.PaymentPre,
                InternationalShippingEnabled = shipmentTemplate.DeliveryAbroad,
                ShipmentCollection = shipmentTemplate.ShipmentCollection
                        .Select(x =>
                            new AukroOfferShipmentModel
                            {
                                ShipmentId = x.ShipmentId,
                                FirstPrice = Convert.ToInt32(x.PriceFirst),
                                NextPrice = Convert.ToInt32(x.PriceNext),
                                ItemsInPackage = x.ItemsInPackage
                            })
            };
        }

        /// <summary>
        /// Picks the smallest weight bracket whose MaximumWeight is at least the parcel weight.
        /// With brackets 2→80, 5→120 and 10→150, a weight of 3 or exactly 5 costs 120. A weight of
        /// 12 matches no bracket and falls back to the delivery type's flat Cost.
        /// </summary>
        private int GetProductDeliveryTypeCost(Product product, DeliveryType deliveryType)
        {
            if (deliveryType.WeightCollection.Any())
            {
                DeliveryTypeWeight deliveryTypeWeight = deliveryType.WeightCollection.OrderBy(x => x.MaximumWeight)
                    .FirstOrDefault(x => x.MaximumWeight >= product.ParcelWeight);
                if (deliveryTypeWeight != null)
                {
                    return deliveryTypeWeight.Cost;
                }
            }

            return deliveryType.Cost;
        }

        /// <summary>
        /// Returns the option for a single-select parameter, or null so that the caller omits it.
        /// </summary>
        private IntegrationAukroParameterOption GetSelectedParameterOption(IntegrationAukroOffer offer, IntegrationAukroCategoryParameter categoryParameter, AukroConfiguration configuration)
        {
            IntegrationAukroOfferParameter offerParameter = offer.ParameterCollection
                                        .FirstOrDefault(x => x.CategoryParameter == categoryParameter);
            // An offer parameter that exists but has no options falls through to return null. It
            // does not try the product or the default option, so it effectively suppresses the
            // parameter.
            if (offerParameter != null && offerParameter.OptionCollection.Any())
            {
                // Only the first stored option is used, in collection order, even if several are
                // stored.
                return offerParameter.OptionCollection.First().ParameterOption;
            }
            else if (offerParameter == null)
            {
                if (offer.Product != null)
                {
                    if (this.HasProductOptionMapping(offer, configuration))
                    {
                        // HasProductOptionMapping has already proved that some product category is
                        // a mapping key, so First and the indexer cannot fail here. The first such
                        // category in collection order wins.
                        AukroConfiguration.ParameterOption parameterOption = configuration.CategoryIdToParameterOptionMappingCollection[offer.Product.CategoryCollection.Where(x => configuration.CategoryIdToParameterOptionMappingCollection.ContainsKey(x.CategoryId)).First().CategoryId];
                        // The mapping applies only if it targets this exact parameter and names an
                        // option that exists; otherwise the search continues with the global
                        // parameter.
                        if (categoryParameter.Parameter.Id == parameterOption.ParameterId && categoryParameter.Parameter.OptionCollection.Any(x => x.Id == parameterOption.Id))
                        {
                            // SingleOrDefault throws if the parameter has two options with the
                            // same id.
                            return categoryParameter.Parameter.OptionCollection.SingleOrDefault(x => x.Id == parameterOption.Id);
                        }
                    }

                    // A global product parameter linked to this Aukro parameter is checked before
                    // the product's own parameters.
                    ProductParameter globalProductParameter = this.definitionRepository.GlobalParameter.FirstOrDefault(x => x.IntegrationAukroParameter == categoryParameter.Parameter);
                    if (globalProductParameter != null)
                    {
                        // Only values whose option links to an Aukro option count. SingleOrDefault
                        // throws if the product has more than one such value for this parameter.
                        ProductParameterValue productParameterValue = offer.Product.ParameterValueCollection
                                                            .SingleOrDefault(x => x.ProductParameter == globalProductParameter && x.ProductParameterOption != null &&
                            x.ProductParameterOption.IntegrationAukroParameterOption != null);
                        if (productParameterValue != null)
                        {
                            return productParameterValue.ProductParameterOption.IntegrationAukroParameterOption;
                        }
                    }

                    // Falls back to a parameter defined on the product itself, using the same
                    // single-value rule as the global case.
                    ProductParameter productParameter = offer.Product.ParameterCollection
                                                        .FirstOrDefault(x => x.IntegrationAukroParameter == categoryParameter.Parameter);
                    if (productParameter != null)
                    {
                        ProductParameterValue productParameterValue = offer.Product.ParameterValueCollection
                            .SingleOrDefault(x => x.ProductParameter == productParameter && x.ProductParameterOption != null &&
                            x.ProductParameterOption.IntegrationAukroParameterOption != null);
                        if (productParameterValue != null)
                        {
                            return productParameterValue.ProductParameterOption.IntegrationAukroParameterOption;
                        }
                    }
                }

                // This is also reached when the offer has no product. The default option can
                // itself be null, in which case nothing is yielded.
                if (categoryParameter.Parameter.Setting != null)
                {
                    return categoryParameter.Parameter.Setting.DefaultOption;
                }
            }

            return null;
        }

        /// <summary>
        /// Mirrors the single-select helper with the same precedence, but it returns every matching
        /// option and tolerates multiple product values instead of throwing.
        /// </summary>
        private IEnumerable<IntegrationAukroParameterOption> GetSelectedParameterOptionCollection(IntegrationAukroOffer offer, IntegrationAukroCategoryParameter categoryParameter, AukroConfiguration configuration)
        {
            IntegrationAukroOfferParameter offerParameter = offer.ParameterCollection
                                        .FirstOrDefault(x => x.CategoryParameter == categoryParameter);
            if (offerParameter != null && offerParameter.OptionCollection.Any())
            {
                // All options stored on the offer are returned, in their stored order.
                return offerParameter.OptionCollection.Select(x => x.ParameterOption).ToList();
            }
            else if (offerParameter == null)
            {
                if (offer.Product != null)
                {
                    if (this.HasProductOptionMapping(offer, configuration))
                    {
                        AukroConfiguration.ParameterOption parameterOption = configuration.CategoryIdToParameterOptionMappingCollection[offer.Product.CategoryCollection.Where(x => configuration.CategoryIdToParameterOptionMappingCollection.ContainsKey(x.CategoryId)).First().CategoryId];
                        if (categoryParameter.Parameter.Id == parameterOption.ParameterId && categoryParameter.Parameter.OptionCollection.Any(x => x.Id == parameterOption.Id))
                        {
                            // The mapping yields a list holding only the mapped option, or several
                            // options if ids repeat.
                            return categoryParameter.Parameter.OptionCollection.Where(x => x.Id == parameterOption.Id).ToList();
                        }
                    }

                    ProductParameter globalProductParameter = this.definitionRepository.GlobalParameter.FirstOrDefault(x => x.IntegrationAukroParameter == categoryParameter.Parameter);
                    if (globalProductParameter != null)
                    {
                        List<ProductParameterValue> productParameterValueCollection = offer.Product.ParameterValueCollection.Where(x => x.ProductParameter == globalProductParameter && x.ProductParameterOption != null &&
                            x.ProductParameterOption.IntegrationAukroParameterOption != null).ToList();
                        if (productParameterValueCollection.Any())
                        {
                            // Every qualifying value of the global parameter contributes its Aukro
                            // option, so a product can select several options.
                            return productParameterValueCollection.Select(x => x.ProductParameterOption.IntegrationAukroParameterOption).ToList();
                        }
                    }

                    ProductParameter productParameter = offer.Product.ParameterCollection
                                                        .FirstOrDefault(x => x.IntegrationAukroParameter == categoryParameter.Parameter);
                    if (productParameter != null)
                    {
                        List<ProductParameterValue> productParameterValueCollection = offer.Product.ParameterValueCollection
                            .Where(x => x.ProductParameter == productParameter && x.ProductParameterOption != null &&
                            x.ProductParameterOption.IntegrationAukroParameterOption != null).ToList();
                        if (productParameterValueCollection.Any())
                        {
                            // The product's own parameter gives the same multi-value result as the
                            // global case.
                            return productParameterValueCollection.Select(x => x.ProductParameterOption.IntegrationAukroParameterOption).ToList();
                        }
                    }
                }

                if (categoryParameter.Parameter.Setting != null && categoryParameter.Parameter.Setting.DefaultOption != null)
                {
                    // The list is only built when the setting has a default option.
                    return new List<IntegrationAukroParameterOption>
                    {
                        categoryParameter.Parameter.Setting.DefaultOption
                    };
                }
            }

            // Null is returned both when nothing is found and when the offer has a parameter with
            // no options. The caller omits the parameter either way.
            return null;
        }

        /// <summary>
        /// Tolerates null configuration and a null mapping dictionary, but it reads offer.Product
        /// without a check, so both callers test the product first.
        /// </summary>
        private bool HasProductOptionMapping(IntegrationAukroOffer offer, AukroConfiguration configuration)
        {
            return configuration != null && configuration.CategoryIdToParameterOptionMappingCollection != null &&
                offer.Product.CategoryCollection.Any(x => configuration.CategoryIdToParameterOptionMappingCollection.ContainsKey(x.CategoryId));
        }
    }
}
