namespace Ralvaro.Platform.Integration.Tectake
{
    /// <summary>
    /// Root of the supplier feed: the SHOPITEM elements without a wrapper.
    /// </summary>
    [System.Xml.Serialization.XmlRootAttribute(Namespace = "", IsNullable = false)]
    public class SHOP
    {
        [System.Xml.Serialization.XmlElementAttribute("SHOPITEM")]
        public SHOPSHOPITEM[] SHOPITEM { get; set; }
    }
}
