/*
 * Immutable snapshot of the single settings row. DefinitionRepository.Setting builds it once after
 * each Clear, passing fifteen values positionally to the constructor. Many neighbouring parameters
 * share a type, such as the bools and the two byte VAT rates, so swapping two of them in the
 * caller still compiles. The parameter order here and the argument order in DefinitionRepository
 * therefore have to change together.
 */
namespace Ralvaro.Platform
{
    using Ralvaro.Model;
    using Ralvaro.Platform.Integration.Aukro;

    public class SettingDefinition
    {
        public bool AssemblyQuantityDecimalEnabled { get; }

        public bool IsUTF8Enabled { get; }

        public bool SellBuyIntegrationEnabled { get; }

        public SellInvoiceCreationOrder SellInvoiceCreationOrder { get; }

        public bool SellItemVatIncluded { get; }

        /// <summary>
        /// A byte, so the stored rate must lie between 0 and 255; no further range check is made
        /// here.
        /// </summary>
        public byte SellItemVatRate { get; }

        public bool SellPostageVatIncluded { get; }

        public byte SellPostageVatRate { get; }

        public bool OwnerIsVatPayer { get; }

        public WeightUnitType ParcelDefaultWeightUnit { get; }

        public bool ParcelComposeEnabled { get; }

        public bool ProductEnabled { get; }
        
        public int ViewPageSize { get; }

        /// <summary>
        /// Deserialized from the row's IntegrationAukroConfiguration JSON; it is null when that
        /// JSON is the literal null.
        /// </summary>
        public AukroConfiguration AukroConfiguration { get; }
        
        /// <summary>
        /// Copied from the row's IntegrationAukroTitleTemplate column; the property name drops the
        /// Integration prefix.
        /// </summary>
        public string AukroTitleTemplate { get; }

        public SettingDefinition(bool assemblyQuantityDecimalEnabled, bool isUTF8Enabled, bool sellBuyIntegrationEnabled, SellInvoiceCreationOrder sellInvoiceCreationOrder, bool sellItemVatIncluded, byte sellItemVatRate, bool sellPostageVatIncluded, byte sellPostageVatRate, bool ownerIsVatPayer, WeightUnitType parcelDefaultWeightUnit, bool parcelComposeEnabled, bool productEnabled, int viewPageSize, AukroConfiguration aukroConfiguration, string aukroTitleTemplate)
        {
            this.AssemblyQuantityDecimalEnabled = assemblyQuantityDecimalEnabled;
            this.IsUTF8Enabled = isUTF8Enabled;
            this.SellBuyIntegrationEnabled = sellBuyIntegrationEnabled;
            this.SellInvoiceCreationOrder = sellInvoiceCreationOrder;
            this.SellItemVatIncluded = sellItemVatIncluded;
            this.SellItemVatRate = sellItemVatRate;
            this.SellPostageVatIncluded = sellPostageVatIncluded;
            this.SellPostageVatRate = sellPostageVatRate;
            this.OwnerIsVatPayer = ownerIsVatPayer;
            this.ParcelDefaultWeightUnit = parcelDefaultWeightUnit;
            this.ParcelComposeEnabled = parcelComposeEnabled;
            this.ProductEnabled = productEnabled;
            this.ViewPageSize = viewPageSize;
            this.AukroConfiguration = aukroConfiguration;
            this.AukroTitleTemplate = aukroTitleTemplate;
        }
    }
}
