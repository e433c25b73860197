/*
 * Defines the object tree that XmlSerializer maps to and from an XML document whose root element
 * is MoneyData. MoneyData carries the document's attributes and wraps an array of MoneyDataFaktVyd
 * entries, each of which nests further classes for its child elements. Most properties read and
 * write a private backing field with no checks, so any value assigned is exactly what gets
 * serialized. Two auto-properties start with a fixed default string. Every DateTime is narrowed to
 * a date or a time by DataType on output, and two Specified flags decide whether their optional
 * elements appear.
 */
namespace Ralvaro.Platform.Integration.Money
{
    using System.Xml.Serialization;


    /// <summary>
    /// Serializable allows runtime serialization, and DesignerCategory code keeps designers from
    /// opening the class as a component. AnonymousType keeps the type unnamed in a generated
    /// schema. XmlRoot makes this the root element in no namespace, and IsNullable false means a
    /// null root is not written as an xsi:nil element.
    /// </summary>
    [System.SerializableAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true)]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="", IsNullable=false)]
    public class MoneyData
    {
        
        /// <summary>
        /// Until set, reference fields are null and value fields hold their defaults, such as
        /// DateTime.MinValue. Null references are left out of the XML, but value-type defaults are
        /// still written.
        /// </summary>
        private MoneyDataFaktVyd[] seznamFaktVydField;
        private System.Object seznamFaktVyd_DPPField;
        private string iCAgendyField;
        private string kodAgendyField;
        private System.DateTime hospRokOdField;
        private System.DateTime hospRokDoField;
        private string descriptionField;
        private System.DateTime expDateField;
        private System.DateTime expTimeField;
        private byte vyberZaznamuField;
        private string gUIDField;

        /// <summary>
        /// Written as a SeznamFaktVyd wrapper element holding one FaktVyd element per entry.
        /// IsNullable false means null entries produce no element, and a null array also leaves out
        /// the wrapper.
        /// </summary>
        [System.Xml.Serialization.XmlArrayItemAttribute("FaktVyd", IsNullable=false)]
        public MoneyDataFaktVyd[] SeznamFaktVyd
        {
            get
            {
                return this.seznamFaktVydField;
            }
            set
            {
                this.seznamFaktVydField = value;
            }
        }

        /// <summary>
        /// Typed as object, so on output the serializer tags a set value with xsi:type naming its
        /// runtime type, which must be a type the serializer knows. A null value leaves the element
        /// out.
        /// </summary>
        public System.Object SeznamFaktVyd_DPP
        {
            get
            {
                return this.seznamFaktVyd_DPPField;
            }
            set
            {
                this.seznamFaktVyd_DPPField = value;
            }
        }

        /// <summary>
        /// ICAgendy and KodAgendy are XML attributes of the root element; a null string omits the
        /// attribute.
        /// </summary>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string ICAgendy
        {
            get
            {
                return this.iCAgendyField;
            }
            set
            {
                this.iCAgendyField = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string KodAgendy
        {
            get
            {
                return this.kodAgendyField;
            }
            set
            {
                this.kodAgendyField = value;
            }
        }

        /// <summary>
        /// DataType date writes only the calendar date, in yyyy-MM-dd form, and drops any time of
        /// day. An unset value is written as 0001-01-01.
        /// </summary>
        [System.Xml.Serialization.XmlAttributeAttribute(DataType="date")]
        public System.DateTime HospRokOd
        {
            get
            {
                return this.hospRokOdField;
            }
            set
            {
                this.hospRokOdField = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute(DataType="date")]
        public System.DateTime HospRokDo
        {
            get
            {
                return this.hospRokDoField;
            }
            set
            {
                this.hospRokDoField = value;
            }
        }

        /// <summary>
        /// The lower-case property name becomes the attribute name as it stands, because
        /// XmlAttribute is given no explicit name.
        /// </summary>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string description
        {
            get
            {
                return this.descriptionField;
            }
            set
            {
                this.descriptionField = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute(DataType="date")]
        public System.DateTime ExpDate
        {
            get
            {
                return this.expDateField;
            }
            set
            {
                this.expDateField = value;
            }
        }

        /// <summary>
        /// DataType time keeps only the time of day when writing and discards the date part.
        /// </summary>
        [System.Xml.Serialization.XmlAttributeAttribute(DataType="time")]
        public System.DateTime ExpTime
        {
            get
            {
                return this.expTimeField;
            }
            set
            {
                this.expTimeField = value;
            }
        }

        /// <summary>
        /// This is a value type with no Specified flag, so the attribute is always written, as 0
        /// when unset. Input outside 0 to 255 fails to deserialize.
        /// </summary>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public byte VyberZaznamu
        {
            get
            {
                return this.vyberZaznamuField;
            }
            set
            {
                this.vyberZaznamuField = value;
            }
        }

        /// <summary>
        /// GUID is stored and written as plain text, and no format is checked here.
        /// </summary>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string GUID
        {
            get
            {
                return this.gUIDField;
            }
            set
            {
                this.gUIDField = value;
            }
        }
        /// <summary>
        /// Starts with a fixed default value, so each instance writes this attribute unless the
        /// property is reassigned. Setting it to null drops the attribute.
        /// </summary>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string ExpZkratka { get; set; } = "_FP+FV";
    }
    
    
    /// <summary>
    /// Serialized as each FaktVyd element inside SeznamFaktVyd. Properties without an XML attribute
    /// become child elements named after the property. Null strings and objects are left out, while
    /// decimals, bytes, ints and dates are always written unless they are paired with a Specified
    /// flag.
    /// </summary>
    [System.SerializableAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true)]
    public class MoneyDataFaktVyd
    {
        
        private string dokladField;
        
        private string gUIDField;
        
        private string radaField;
        
        private string uDokladField;
        
        private string popisField;
        
        private System.DateTime vystavenoField;
        
        private System.DateTime datUcPrField;
        
        private System.DateTime plnenoDPHField;
        
        private System.DateTime splatnoField;
        
        private System.DateTime uhrazenoField;
        
        /// <summary>
        /// Paired with Uhrazeno through the Specified naming pattern; it is not serialized itself.
        /// </summary>
        private bool uhrazenoFieldSpecified;
        
        private System.DateTime datSkPohField;
        
        private byte konstSymField;
        
        private bool konstSymFieldSpecified;
        
        /// <summary>
        /// This field is an int, so an input value with a fraction, or one beyond the int range,
        /// fails to deserialize.
        /// </summary>
        private int varSymbolField;
        
        private string ucetField;
        
        private byte dobropisField;
        
        private string uhradaField;
        
        private decimal proplatitField;
        
        private MoneyDataFaktVydSouhrnDPH souhrnDPHField;
        
        private decimal celkemField;
        
        private string vystavilField;
        
        private string strediskoField;
        
        private byte sumZalohaField;
        
        private byte sumZalohaCField;
        
        private MoneyDataFaktVydDodOdb dodOdbField;
        
        private MoneyDataFaktVydKonecPrij konecPrijField;
        
        private MoneyDataFaktVydPolozka[] seznamPolozekField;
        
        private MoneyDataFaktVydMojeFirma mojeFirmaField;
        
        public string Doklad
        {
            get
            {
                return this.dokladField;
            }
            set
            {
                this.dokladField = value;
            }
        }
        
        public string GUID
        {
            get
            {
                return this.gUIDField;
            }
            set
            {
                this.gUIDField = value;
            }
        }
        
        public string Rada
        {
            get
            {
                return this.radaField;
            }
            set
            {
                this.radaField = value;
            }
        }
        
        public string UDoklad
        {
            get
            {
                return this.uDokladField;
            }
            set
            {
                this.uDokladField = value;
            }
        }
        
        public string Popis
        {
            get
            {
                return this.popisField;
            }
            set
            {
                this.popisField = value;
            }
        }
        
        /// <summary>
        /// Every DateTime element in this class writes only its date part, and unset ones appear as
        /// 0001-01-01.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime Vystaveno
        {
            get
            {
                return this.vystavenoField;
            }
            set
            {
                this.vystavenoField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime DatUcPr
        {
            get
            {
                return this.datUcPrField;
            }
            set
            {
                this.datUcPrField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime PlnenoDPH
        {
            get
            {
                return this.plnenoDPHField;
            }
            set
            {
                this.plnenoDPHField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime Splatno
        {
            get
            {
                return this.splatnoField;
            }
            set
            {
                this.splatnoField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime Uhrazeno
        {
            get
            {
                return this.uhrazenoField;
            }
            set
            {
                this.uhrazenoField = value;
            }
        }
        
        /// <summary>
        /// XmlSerializer writes Uhrazeno only while this flag is true, and it sets the flag to true
        /// when reading a document that contains Uhrazeno. While the flag is false, the date is
        /// left out.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool UhrazenoSpecified
        {
            get
            {
                return this.uhrazenoFieldSpecified;
            }
            set
            {
                this.uhrazenoFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime DatSkPoh
        {
            get
            {
                return this.datSkPohField;
            }
            set
            {
                this.datSkPohField = value;
            }
        }
        
        public byte KonstSym
        {
            get
            {
                return this.konstSymField;
            }
            set
            {
                this.konstSymField = value;
            }
        }
        
        /// <summary>
        /// The same pattern applies to KonstSym: while this flag is false, KonstSym is omitted
        /// whatever its value.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool KonstSymSpecified
        {
            get
            {
                return this.konstSymFieldSpecified;
            }
            set
            {
                this.konstSymFieldSpecified = value;
            }
        }
        
        public int VarSymbol
        {
            get
            {
                return this.varSymbolField;
            }
            set
            {
                this.varSymbolField = value;
            }
        }
        
        public string Ucet
        {
            get
            {
                return this.ucetField;
            }
            set
            {
                this.ucetField = value;
            }
        }

        /// <summary>
        /// Auto-properties like this one have no backing field declared here, and they are written
        /// only when not null.
        /// </summary>
        public string Druh { get; set; }

        public byte Dobropis
        {
            get
            {
                return this.dobropisField;
            }
            set
            {
                this.dobropisField = value;
            }
        }
        
        public string Uhrada
        {
            get
            {
                return this.uhradaField;
            }
            set
            {
                this.uhradaField = value;
            }
        }

        public string PredKontac { get; set; }

        /// <summary>
        /// decimal values are written in invariant-culture form, with a dot as the separator.
        /// </summary>
        public decimal Proplatit
        {
            get
            {
                return this.proplatitField;
            }
            set
            {
                this.proplatitField = value;
            }
        }
        
        public MoneyDataFaktVydSouhrnDPH SouhrnDPH
        {
            get
            {
                return this.souhrnDPHField;
            }
            set
            {
                this.souhrnDPHField = value;
            }
        }
        
        public decimal Celkem
        {
            get
            {
                return this.celkemField;
            }
            set
            {
                this.celkemField = value;
            }
        }
        
        public string Vystavil
        {
            get
            {
                return this.vystavilField;
            }
            set
            {
                this.vystavilField = value;
            }
        }
        
        public string Stredisko
        {
            get
            {
                return this.strediskoField;
            }
            set
            {
                this.strediskoField = value;
            }
        }
        
        /// <summary>
        /// SumZaloha and SumZalohaC are bytes, so only whole values from 0 to 255 round-trip.
        /// </summary>
        public byte SumZaloha
        {
            get
            {
                return this.sumZalohaField;
            }
            set
            {
                this.sumZalohaField = value;
            }
        }
        
        public byte SumZalohaC
        {
            get
            {
                return this.sumZalohaCField;
            }
            set
            {
                this.sumZalohaCField = value;
            }
        }
        
        /// <summary>
        /// Nested objects like this one are written as child elements with their own members
        /// inside, and are omitted when null.
        /// </summary>
        public MoneyDataFaktVydDodOdb DodOdb
        {
            get
            {
                return this.dodOdbField;
            }
            set
            {
                this.dodOdbField = value;
            }
        }
        
        public MoneyDataFaktVydKonecPrij KonecPrij
        {
            get
            {
                return this.konecPrijField;
            }
            set
            {
                this.konecPrijField = value;
            }
        }
        
        /// <summary>
        /// Uses the same wrapper layout as SeznamFaktVyd: a SeznamPolozek element with one Polozka
        /// child per non-null entry.
        /// </summary>
        [System.Xml.Serialization.XmlArrayItemAttribute("Polozka", IsNullable=false)]
        public MoneyDataFaktVydPolozka[] SeznamPolozek
        {
            get
            {
                return this.seznamPolozekField;
            }
            set
            {
                this.seznamPolozekField = value;
            }
        }
        
        /// <summary>
        /// Shares the item name Polozka with SeznamPolozek but sits in its own SeznamZalPolozek
        /// wrapper. Reading therefore tells the two lists apart by their wrappers and builds
        /// MoneyDataFaktVydZalPolozka entries here.
        /// </summary>
        [System.Xml.Serialization.XmlArrayItemAttribute("Polozka", IsNullable=false)]
        public MoneyDataFaktVydZalPolozka[] SeznamZalPolozek { get; set; }
        
        public MoneyDataFaktVydMojeFirma MojeFirma
        {
            get
            {
                return this.mojeFirmaField;
            }
            set
            {
                this.mojeFirmaField = value;
            }
        }

        /// <summary>
        /// Like ExpZkratka on the root, this starts with a fixed default string, which is written
        /// unless reassigned; here it is a child element rather than an attribute.
        /// </summary>
        public string KodDPH { get; set; } = "19Ř01,02";
    }
    
    
    /// <summary>
    /// Holds two decimal child elements, Zaklad22 and DPH22, which are written even when 0.
    /// </summary>
    [System.SerializableAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true)]
    public class MoneyDataFaktVydSouhrnDPH
    {
        
        public decimal Zaklad22 { get; set; }
        
        public decimal DPH22 { get; set; }
    }
    
    
    /// <summary>
    /// Declares a flat set of five elements. The byte-typed ones accept only whole numbers from 0
    /// to 255 when read, and all of them are written even when 0.
    /// </summary>
    [System.SerializableAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true)]
    public class MoneyDataFaktVydSouhrnDPHSeznamDalsiSazbyDalsiSazba
    {
        
        private string popisField;
        
        private byte hladinaDPHField;
        
        private byte sazbaField;
        
        private byte zakladField;
        
        private byte dPHField;
        
        public string Popis
        {
            get
            {
                return this.popisField;
            }
            set
            {
                this.popisField = value;
            }
        }
        
        public byte HladinaDPH
        {
            get
            {
                return this.hladinaDPHField;
            }
            set
            {
                this.hladinaDPHField = value;
            }
        }
        
        public byte Sazba
        {
            get
            {
                return this.sazbaField;
            }
            set
            {
                this.sazbaField = value;
            }
        }
        
        public byte Zaklad
        {
            get
            {
                return this.zakladField;
            }
            set
            {
                this.zakladField = value;
            }
        }
        
        public byte DPH
        {
            get
            {
                return this.dPHField;
            }
            set
            {
                this.dPHField = value;
            }
        }
    }
}
