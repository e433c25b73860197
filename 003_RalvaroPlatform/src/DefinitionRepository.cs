/*
 * Serves read-only definition objects built from database tables, each loaded once and then kept.
 * Every property reads a Lazy that, on first access, takes a Context from the supplied factory and
 * copies the rows into immutable definition objects. Later reads return the stored result without
 * querying again. Clear, also called by the constructor, swaps in fresh Lazies so that the next
 * access reloads. Categories are rebuilt as a tree from their ParentId links.
 */
namespace Ralvaro.Platform
{
    using Ralvaro.Model;
    using Ralvaro.Platform.Database;
    using Ralvaro.Platform.Integration.Aukro;
    using Newtonsoft.Json;
    using System;
    using System.Collections.Generic;
    using System.Linq;
    using Context = Ralvaro.Platform.Database.Context;

    public class DefinitionRepository
    {
        private Lazy<SettingDefinition> setting;

        private Lazy<IEnumerable<DeliveryTypeDefinition>> deliveryType;

        private Lazy<IEnumerable<PaymentTypeDefinition>> paymentType;

        private Lazy<IEnumerable<SellStatusDefinition>> sellStatus;

        private Lazy<IEnumerable<ServisCustomerStatusDefinition>> servisCustomerStatus;

        private Lazy<IEnumerable<ServisDealerStatusDefinition>> servisDealerStatus;

        private Lazy<IEnumerable<IntegrationAukroAccountDefinition>> integrationAukroAccount;

        private Lazy<IEnumerable<IntegrationAukroCategoryDefinition>> integrationAukroCategory;

        public SettingDefinition Setting
        {
            get
            {
                return this.setting.Value;
            }
        }

        public IEnumerable<DeliveryTypeDefinition> DeliveryType
        {
            get
            {
                return this.deliveryType.Value;
            }
        }

        public IEnumerable<PaymentTypeDefinition> PaymentType
        {
            get
            {
                return this.paymentType.Value;
            }
        }

        public IEnumerable<SellStatusDefinition> SellStatus
        {
            get
            {
                return this.sellStatus.Value;
            }
        }

        public IEnumerable<ServisCustomerStatusDefinition> ServisCustomerStatus
        {
            get
            {
                return this.servisCustomerStatus.Value;
            }
        }

        public IEnumerable<ServisDealerStatusDefinition> ServisDealerStatus
        {
            get
            {
                return this.servisDealerStatus.Value;
            }
        }

        public IEnumerable<IntegrationAukroAccountDefinition> IntegrationAukroAccount
        {
            get
            {
                return this.integrationAukroAccount.Value;
            }
        }

        public IEnumerable<IntegrationAukroCategoryDefinition> IntegrationAukroCategory
        {
            get
            {
                return this.integrationAukroCategory.Value;
            }
        }

        /// <summary>
        /// Each read calls the factory, so every Lazy that runs gets whatever Context the factory
        /// returns at that moment; this class never disposes it.
        /// </summary>
        private Context Context
        {
            get
            {
                return this.resolveContext.Invoke();
            }
        }

        private readonly Func<Context> resolveContext;

        public DefinitionRepository(Func<Context> resolveContext)
        {
            this.resolveContext = resolveContext;

            // Must run here, since the Lazy fields are null until Clear sets them and every
            // property would throw.
            this.Clear();
        }

        /// <summary>
        /// Builds a node whose children are all categories with ParentId equal to this Id,
        /// recursing down. Rows 1 (no parent), 2 (parent 1) and 3 (parent 2) give 1→2→3. Each level
        /// rescans the whole list, and rows whose parent chain never reaches a root are left out of
        /// the tree.
        /// </summary>
        private IntegrationAukroCategoryDefinition GetIntegrationAukroCategoryDefinition(IntegrationAukroCategory category, IEnumerable<IntegrationAukroCategory> categories)
        {
            return new IntegrationAukroCategoryDefinition(category.Id, category.Name,
                categories.Where(c => c.ParentId.HasValue && c.ParentId.Value == category.Id)
                          .Select(c => this.GetIntegrationAukroCategoryDefinition(c, categories))
                          .ToList());
        }

        /// <summary>
        /// Replaces every cached value with an unevaluated Lazy. Lists handed out earlier remain as
        /// they were, and the next property read queries again.
        /// </summary>
        public void Clear()
        {
            this.setting = new Lazy<SettingDefinition>(() =>
            {
                // ToList loads the rows first, so the projection, including JsonConvert and the
                // constructor, runs in memory. Single throws unless the Setting table holds
                // exactly one row.
                return this.Context.Setting.ToList().Select(x => new SettingDefinition(x.AssemblyQuantityDecimalEnabled, x.IsUTF8Enabled, x.SellBuyIntegrationEnabled, x.SellInvoiceCreationOrder, x.SellItemVatIncluded, x.SellItemVatRate, x.SellPostageVatIncluded, x.SellPostageVatRate, x.OwnerIsVatPayer, x.ParcelDefaultWeightUnit, x.ParcelComposeEnabled, x.ProductEnabled, x.ViewPageSize, JsonConvert.DeserializeObject<AukroConfiguration>(x.IntegrationAukroConfiguration), x.IntegrationAukroTitleTemplate))
                                       .Single();
            });

            this.deliveryType = new Lazy<IEnumerable<DeliveryTypeDefinition>>(() =>
            {
                // The name comes from SellHelper.GetDeliveryTitle for each row rather than from a
                // single column.
                return this.Context.DeliveryType.ToList()
                                       .Select(x => new DeliveryTypeDefinition(x.Id, SellHelper.GetDeliveryTitle(x), x.Enabled, x.Sequence))
                                       .ToList();
            });

            this.paymentType = new Lazy<IEnumerable<PaymentTypeDefinition>>(() =>
            {
                return this.Context.PaymentType.ToList()
                                       .Select(x => new PaymentTypeDefinition(x.Id, x.Value, x.Sequence))
                                       .ToList();
            });

            this.sellStatus = new Lazy<IEnumerable<SellStatusDefinition>>(() =>
            {
                return this.Context.SellStatus.ToList()
                                      .Select(x => new SellStatusDefinition(x.Id, x.Value, x.ColorRgb, x.Sequence))
                                      .ToList();
            });

            this.servisCustomerStatus = new Lazy<IEnumerable<ServisCustomerStatusDefinition>>(() =>
            {
                return this.Context.ServisCustomerStatus.ToList()
                                      .Select(x => new ServisCustomerStatusDefinition(x.Id, x.Value, x.ColorRgb))
                                      .ToList();
            });

            this.servisDealerStatus = new Lazy<IEnumerable<ServisDealerStatusDefinition>>(() =>
            {
                return this.Context.ServisDealerStatus.ToList()
                                       .Select(x => new ServisDealerStatusDefinition(x.Id, x.Value, x.ColorRgb))
                                       .ToList();
            });

            this.integrationAukroAccount = new Lazy<IEnumerable<IntegrationAukroAccountDefinition>>(() =>
            {
                return this.Context.IntegrationAukroAccount.ToList()
                                       .Select(x => new IntegrationAukroAccountDefinition(x.Id, x.Login))
                                       .ToList();
            });

            this.integrationAukroCategory = new Lazy<IEnumerable<IntegrationAukroCategoryDefinition>>(() =>
            {
                // Loads every category once and hands the same list to each recursive call, so the
                // tree costs one query.
                var aukroCategories = this.Context.IntegrationAukroCategory.ToList();
                var result = new List<IntegrationAukroCategoryDefinition>();
                // Roots are rows with no ParentId, and each becomes a top-level entry of the
                // result.
                foreach (var category in aukroCategories.Where(x => !x.ParentId.HasValue))
                {
                    result.Add(this.GetIntegrationAukroCategoryDefinition(category, aukroCategories));
                }

                return result;
            });
        }
    }
}
