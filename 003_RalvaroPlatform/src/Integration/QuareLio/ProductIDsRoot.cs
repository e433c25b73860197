/*
 * XmlSerializer shape for a document whose root element is xml and holds repeated produkt
 * elements, each with one AR_KOD number. The array is null when no produkt element appears.
 */
using System;
using System.ComponentModel;
using System.Xml.Serialization;

namespace Ralvaro.Platform.Integration.QuareLio
{
    [XmlType(AnonymousType = true)]
    [XmlRoot(Namespace = "", ElementName = "xml", IsNullable = false)]
    [DesignerCategory("code")]
    [Serializable]
    public class ProductIDsRoot
    {
        [XmlElement("produkt")]
        public ProductID[] produkt { get; set; }
    }

    [XmlType(AnonymousType = true)]
    [DesignerCategory("code")]
    [Serializable]
    public class ProductID
    {
        public uint AR_KOD { get; set; }
    }
}
