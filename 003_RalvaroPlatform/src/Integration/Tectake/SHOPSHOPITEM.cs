/*
 * Holds one product entry of the Tectake feed, filled by XmlSerializer from child elements named
 * like each property. Along with the common fields it adds PRODUCT, ITEMGROUP_ID, MANUFACTURER,
 * HEUREKA_CPC and EAN.
 */
namespace Ralvaro.Platform.Integration.Tectake
{
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true)]
    [System.SerializableAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class SHOPSHOPITEM
    {
        /// <summary>
        /// A negative or non-numeric ITEM_ID fails deserialization of the whole feed.
        /// </summary>
        public uint ITEM_ID { get; set; }

        public string PRODUCT { get; set; }

        public string PRODUCTNAME { get; set; }

        /// <summary>
        /// Members typed object get no conversion, so callers must inspect the runtime type before
        /// use.
        /// </summary>
        public object ITEMGROUP_ID { get; set; }

        public string DESCRIPTION { get; set; }

        public string URL { get; set; }

        public string IMGURL { get; set; }

        /// <summary>
        /// XML decimal parsing is culture-invariant, so a comma separator in the price fails.
        /// </summary>
        public decimal PRICE_VAT { get; set; }

        public object MANUFACTURER { get; set; }

        public string CATEGORYTEXT { get; set; }

        public object HEUREKA_CPC { get; set; }

        /// <summary>
        /// Repeated IMGURL_ALTERNATIVE elements directly under the item are collected into this
        /// array.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("IMGURL_ALTERNATIVE")]
        public string[] IMGURL_ALTERNATIVE { get; set; }

        /// <summary>
        /// The initializer runs before deserialization, so an item without an EAN element keeps ""
        /// rather than null.
        /// </summary>
        public string EAN { get; set; } = string.Empty;
    }
}
