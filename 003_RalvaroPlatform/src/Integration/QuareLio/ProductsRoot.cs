/*
 * XmlSerializer shape for the product feeds read by QuareLioClient. It expects a root element
 * named xml, with no namespace, that holds repeated produkt elements directly, without a wrapper;
 * each maps to one Product. Every Product property matches a child element of the same name.
 * Elements missing from a record leave strings null and numbers 0.
 */
using System;
using System.ComponentModel;
using System.Xml.Serialization;

#pragma warning disable IDE1006 // Naming Styles

namespace Ralvaro.Platform.Integration.QuareLio
{
    [XmlType(AnonymousType = true)]
    [XmlRoot(Namespace = "", ElementName = "xml", IsNullable = false)]
    [DesignerCategory("code")]
    [Serializable]
    public class ProductsRoot
    {
        /// <summary>
        /// Stays null, not empty, when the document has no produkt element, so callers check it
        /// before use.
        /// </summary>
        [XmlElement("produkt")]
        public Product[] produkt { get; set; }
    }

    [XmlType(AnonymousType = true)]
    [DesignerCategory("code")]
    [Serializable]
    public class Product
    {
        /// <summary>
        /// Numbers are parsed in XML format regardless of culture. An empty or non-numeric element
        /// in any int, uint or decimal member makes Deserialize throw InvalidOperationException for
        /// the whole document.
        /// </summary>
        public int AllegroCategoryId { get; set; }
        public string A_A_KOD { get; set; }
        public string A_BOTY { get; set; }
        public string A_BOTY_ZNACKA { get; set; }
        public string A_BOTY_MODEL { get; set; }
        public string A_VELIKOST_1 { get; set; }
        public string A_VELIKOST_2 { get; set; }
        public string A_VELIKOST_3 { get; set; }
        public string A_HELMA { get; set; }
        public string A_HELMA_ZNACKA { get; set; }
        public string A_HELMA_NAZEV { get; set; }
        public string A_HELMA_VELIKOST { get; set; }
        /// <summary>
        /// Read with a dot as decimal separator, for example 1299.50, whatever the current culture.
        /// </summary>
        public decimal A_CENA { get; set; }
        public string A_D_MAX { get; set; }
        public string A_D_MIN { get; set; }
        public int A_DP_DALSI { get; set; }
        public int A_DP_DOB { get; set; }
        public int A_DP_MAX { get; set; }
        public int A_DP_PRVNI { get; set; }
        public int A_DP_SK { get; set; }
        public string A_DRUH { get; set; }
        public string A_FLEXE { get; set; }
        public string A_FO1 { get; set; }
        public string A_FO2 { get; set; }
        public string A_FO3 { get; set; }
        public string A_FO4 { get; set; }
        public string A_HRANY { get; set; }
        public string A_KAT { get; set; }
        /// <summary>
        /// Typed uint like ProductID.AR_KOD, so values from both feeds compare without conversion.
        /// Negative values fail to parse.
        /// </summary>
        public uint A_KOD { get; set; }
        public string A_SEZONA { get; set; }
        public string A_MODEL { get; set; }
        public string A_M_POINT { get; set; }
        public string A_NAME { get; set; }
        public string A_PA_C { get; set; }
        public string A_PA_KO { get; set; }
        public string A_PA_MA { get; set; }
        public string A_PA_MI { get; set; }
        public string A_PA_P { get; set; }
        public string A_PA_PREZKY { get; set; }
        public string A_PA_SW { get; set; }
        public string A_PCS { get; set; }
        public string A_POPIS { get; set; }
        public string A_POVRCH { get; set; }
        public string A_FIRST { get; set; }
        public string A_PROPAGACE { get; set; }
        public string A_RAD { get; set; }
        public string A_S_A { get; set; }
        public string A_S_B { get; set; }
        public string A_S_C { get; set; }
        public string A_S_EU { get; set; }
        public string A_S_UK { get; set; }
        public string A_SEX { get; set; }
        public string A_SKEL { get; set; }
        public string A_SKLUZ { get; set; }
        public string A_STAV { get; set; }
        public string A_SIZE { get; set; }
        public string A_TITULKA { get; set; }
        public string A_TUCNY { get; set; }
        public string A_VAZANI { get; set; }
        public string A_VELIKOST_MP { get; set; }
        public string A_VYK { get; set; }
        public string A_VYROB { get; set; }
        public string A_ZNACKA { get; set; }
        public string A_ZVYRAZNENI { get; set; }
    }
}
