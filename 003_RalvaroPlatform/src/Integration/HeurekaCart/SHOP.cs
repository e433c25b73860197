namespace Ralvaro.Platform.Integration.HeurekaCart
{
    /// <summary>
    /// Root of the product feed: the SHOPITEM elements without a wrapper.
    /// </summary>
    [System.Xml.Serialization.XmlRootAttribute(Namespace = "", IsNullable = false)]
    public class SHOP
    {
        [System.Xml.Serialization.XmlElementAttribute("SHOPITEM")]
        public SHOPITEM[] SHOPITEM { get; set; }
    }

    /// <summary>
    /// One delivery way of an item with its price and cash-on-delivery price.
    /// </summary>
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true)]
    public class DELIVERY
    {
        public string DELIVERY_ID { get; set; }

        public decimal DELIVERY_PRICE { get; set; }

        public decimal DELIVERY_PRICE_COD { get; set; }
    }
}
