/*
 * Holds the settings for a shop integration: addresses, shop, language and currency ids, category
 * filters, and tables that map payment types, delivery types and sell statuses onto shop carriers,
 * modules and order statuses. Only CurrencyId and PriceCoefficient have defaults, so every string,
 * nullable id and collection starts as null until it is assigned. The nested classes are plain
 * rows for those tables.
 */
using System.Collections.Generic;

namespace Ralvaro.Platform.Integration.PrestaShop
{
    public class PrestaShopConfiguration
    {
        #region Properties

        public string AdminUrl { get; set; }
        public string CrudApiUrl { get; set; }
        public string CrudApiTablePrefix { get; set; }
        /// <summary>
        /// Being nullable lets a configuration leave the language unset, unlike ShopId, which
        /// defaults to 0.
        /// </summary>
        public int? LanguageId { get; set; }
        public int ShopId { get; set; }
        public int? IntegrationAukroShipmentTemplateProductFeatureId { get; set; }
        /// <summary>
        /// Neither the excluded nor the included collection has an initializer, so each stays null
        /// unless it is assigned.
        /// </summary>
        public IEnumerable<int> ExcludedCategoryIdCollection { get; set; }
        public IEnumerable<int> IncludedCategoryIdCollection { get; set; }
        public IEnumerable<CarrierMapping> CarrierMappingCollection { get; set; }
        public IEnumerable<OrderPaymentMapping> OrderPaymentMappingCollection { get; set; }
        public IEnumerable<OrderStatusMapping> OrderStatusMappingCollection { get; set; }
        public IEnumerable<TaxRuleGroup> TaxRuleGroupCollection { get; set; }
        public IEnumerable<IntegrationOrderModuleMapping> IntegrationOrderModuleMappingCollection { get; set; }
        /// <summary>
        /// Defaults to 1 when not set.
        /// </summary>
        public int CurrencyId { get; set; } = 1;
        /// <summary>
        /// Defaults to 1.21 when not set.
        /// </summary>
        public decimal PriceCoefficient { get; set; } = 1.21M;

        #endregion Properties

        #region Subclasses

        /// <summary>
        /// DeliveryTypeId and IsSellPaid are nullable, so a row may leave them unset while
        /// PaymentTypeId and IntegrationOrderStatusId always hold a value.
        /// </summary>
        public class OrderStatusMapping
        {
            #region Properties

            public sbyte PaymentTypeId { get; set; }
            public sbyte? DeliveryTypeId { get; set; }
            public bool? IsSellPaid { get; set; }
            public short IntegrationOrderStatusId { get; set; }

            #endregion Properties
        }

        public class OrderPaymentMapping
        {
            #region Properties

            public sbyte PaymentTypeId { get; set; }
            public string PaymentValue { get; set; }
            public string ModuleValue { get; set; }

            #endregion Properties
        }

        public class TaxRuleGroup
        {
            #region Properties

            public int Id { get; set; }
            public decimal Tax { get; set; }

            #endregion Properties
        }

        /// <summary>
        /// ReferenceId and PaymentTypeId are nullable, so a carrier row may leave them unset while
        /// Id and DeliveryTypeId are always present.
        /// </summary>
        public class CarrierMapping
        {
            #region Properties

            public int Id { get; set; }
            public int? ReferenceId { get; set; }
            public sbyte DeliveryTypeId { get; set; }
            public sbyte? PaymentTypeId { get; set; }

            #endregion Properties
        }

        public class IntegrationOrderModuleMapping
        {
            #region Properties

            public string ModuleValue { get; set; }
            public int? CarrierId { get; set; }
            public sbyte SellStatusId { get; set; }

            #endregion Properties
        }

        #endregion Subclasses
    }
}
