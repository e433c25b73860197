/*
 * Caches definition lists from the context for the lifetime of one instance. Each property queries
 * the database on first access and keeps the result. Later accesses return a new list copied from
 * the cache, so callers can add or remove items without affecting it, though the entities inside
 * are shared. No cache is ever refreshed, so changes saved after the first read stay invisible to
 * that instance.
 */
using Ralvaro.Platform.Database;
using System.Collections.Generic;
using System.Linq;

namespace Ralvaro.Platform.Integration.Aukro
{
    public class DefinitionCachedRepository
    {
        private readonly Context context;
        private IEnumerable<DeliveryType> deliveryTypeCache;
        private IEnumerable<DeliveryAndPaymentType> deliveryAndPaymentTypeCache;
        private IEnumerable<ProductParameter> globalParameterCache;

        public DefinitionCachedRepository(Context context)
        {
            this.context = context;
        }

        public IEnumerable<DeliveryType> DeliveryType
        {
            get
            {
                if (deliveryTypeCache == null)
                {
                    deliveryTypeCache = context.DeliveryType.ToList();
                }

                return deliveryTypeCache.ToList();
            }
        }

        public IEnumerable<DeliveryAndPaymentType> DeliveryAndPaymentType
        {
            get
            {
                if (deliveryAndPaymentTypeCache == null)
                {
                    deliveryAndPaymentTypeCache = context.DeliveryAndPaymentType.ToList();
                }

                return deliveryAndPaymentTypeCache.ToList();
            }
        }

        public IEnumerable<ProductParameter> GlobalParameter
        {
            get
            {
                if (globalParameterCache == null)
                {
                    // Global parameters are those bound to neither a category nor a product.
                    globalParameterCache = context.ProductParameter.Where(x => x.Category == null && x.Product == null).ToList();
                }

                return globalParameterCache.ToList();
            }
        }

        private IEnumerable<IntegrationAukroShipmentTemplate> integrationAukroShipmentTemplateCache;
        public IEnumerable<IntegrationAukroShipmentTemplate> IntegrationAukroShipmentTemplate
        {
            get
            {
                if (integrationAukroShipmentTemplateCache == null)
                {
                    integrationAukroShipmentTemplateCache = context.IntegrationAukroShipmentTemplate.ToList();
                }

                return integrationAukroShipmentTemplateCache.ToList();
            }
        }
    }
}
