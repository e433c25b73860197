/*
 * Holds one product entry of the HeurekaCart feed, filled by XmlSerializer from child elements
 * named exactly like each property.
 */
namespace Ralvaro.Platform.Integration.HeurekaCart
{
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true)]
    [System.SerializableAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class SHOPITEM
    {
        /// <summary>
        /// A negative or non-numeric ITEM_ID makes deserialization of the whole feed throw.
        /// </summary>
        public uint ITEM_ID { get; set; }

        public string PRODUCTNAME { get; set; }

        public string DESCRIPTION { get; set; }

        public string URL { get; set; }

        public string IMGURL { get; set; }

        /// <summary>
        /// XML decimal parsing is culture-invariant, so the price must use a dot separator.
        /// </summary>
        public decimal PRICE_VAT { get; set; }

        /// <summary>
        /// Repeated DELIVERY elements sit directly under the item, with no wrapper element, and are
        /// collected into this array.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("DELIVERY")]
        public DELIVERY[] DELIVERY { get; set; }

        public string CATEGORYTEXT { get; set; }

        [System.Xml.Serialization.XmlElementAttribute("IMGURL_ALTERNATIVE")]
        public string[] IMGURL_ALTERNATIVE { get; set; }
    }
}
