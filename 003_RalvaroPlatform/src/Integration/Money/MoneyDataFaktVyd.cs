/*
 * Defines the objects that XmlSerializer turns into an invoice record: a party block, two kinds of
 * line item, an owner-company block, a shared address type and small Tel, Fax and Mobil
 * sub-blocks. Each public read/write property becomes a child element named after the property.
 * Reference-typed properties left null are left out, while value-typed ones are always written, as
 * 0 when unset. Default initializers on CenaTyp, TypCeny, NesklPolozka and KodStatu therefore
 * reach the output unless a caller overwrites them. MoneyS3ExportHandler fills these objects from
 * Invoice and Setting rows and hangs them on MoneyDataFaktVyd.
 */
using System;
using System.ComponentModel;
using System.Xml.Serialization;

namespace Ralvaro.Platform.Integration.Money
{
    /// <summary>
    /// Party block with three name/address pairs plus ICO and DIC as strings. CreateCustomerModel
    /// fills all three pairs with the same values, but each address is its own instance, so
    /// changing one does not change the others.
    /// </summary>
    [XmlType(AnonymousType = true)]
    [DesignerCategory("code")]
    [Serializable]
    public class MoneyDataFaktVydDodOdb
    {
        public string Nazev { get; set; }
        public MoneyDataFaktVydAdresa Adresa { get; set; }
        public string ObchNazev { get; set; }
        public MoneyDataFaktVydAdresa ObchAdresa { get; set; }
        public string FaktNazev { get; set; }
        public MoneyDataFaktVydAdresa FaktAdresa { get; set; }
        public string ICO { get; set; }
        public string DIC { get; set; }
    }

    /// <summary>
    /// Party block whose ICO is a uint, so it is written as a plain number, 0 when unset, and
    /// cannot keep leading zeros or letters. PlatceDPH and FyzOsoba are bytes and are likewise
    /// always written.
    /// </summary>
    [XmlType(AnonymousType = true)]
    [DesignerCategory("code")]
    [Serializable]
    public class MoneyDataFaktVydKonecPrij
    {
        private string nazevField;
        private string gUIDField;
        private uint iCOField;
        private string dICField;
        private byte platceDPHField;
        private byte fyzOsobaField;
        private string bankaField;
        private string ucetField;
        private ushort kodBankyField;
        private bool kodBankyFieldSpecified;

        public string Nazev
        {
            get
            {
                return this.nazevField;
            }
            set
            {
                this.nazevField = value;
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

        public uint ICO
        {
            get
            {
                return this.iCOField;
            }
            set
            {
                this.iCOField = value;
            }
        }

        public string DIC
        {
            get
            {
                return this.dICField;
            }
            set
            {
                this.dICField = value;
            }
        }

        public byte PlatceDPH
        {
            get
            {
                return this.platceDPHField;
            }
            set
            {
                this.platceDPHField = value;
            }
        }

        public byte FyzOsoba
        {
            get
            {
                return this.fyzOsobaField;
            }
            set
            {
                this.fyzOsobaField = value;
            }
        }

        public string Banka
        {
            get
            {
                return this.bankaField;
            }
            set
            {
                this.bankaField = value;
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

        public ushort KodBanky
        {
            get
            {
                return this.kodBankyField;
            }
            set
            {
                this.kodBankyField = value;
            }
        }

        /// <summary>
        /// This follows XmlSerializer's Specified pattern: KodBanky is written only while this flag
        /// is true, and the flag is set to true when a document being read contains KodBanky.
        /// XmlIgnore keeps the flag itself out of the XML. It starts false, so assigning KodBanky
        /// alone does not make it appear.
        /// </summary>
        [XmlIgnore]
        public bool KodBankySpecified
        {
            get
            {
                return this.kodBankyFieldSpecified;
            }
            set
            {
                this.kodBankyFieldSpecified = value;
            }
        }
    }

    /// <summary>
    /// Line item built by CreateInvoiceItemModel for every invoice whose prefix type is not
    /// Proforma. PocetMJ is a short (-32768 to 32767), SazbaDPH a byte (0 to 255) and Cena a
    /// decimal.
    /// </summary>
    [XmlType(AnonymousType = true)]
    [DesignerCategory("code")]
    [Serializable]
    public class MoneyDataFaktVydPolozka
    {
        private string popisField;
        private short pocetMJField;
        private byte sazbaDPHField;
        private decimal cenaField;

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

        public short PocetMJ
        {
            get
            {
                return this.pocetMJField;
            }
            set
            {
                this.pocetMJField = value;
            }
        }

        public byte SazbaDPH
        {
            get
            {
                return this.sazbaDPHField;
            }
            set
            {
                this.sazbaDPHField = value;
            }
        }

        public decimal Cena
        {
            get
            {
                return this.cenaField;
            }
            set
            {
                this.cenaField = value;
            }
        }

        /// <summary>
        /// The handler fills this with Convert.ToByte of the item sequence, which throws
        /// OverflowException for values outside 0 to 255.
        /// </summary>
        public byte Poradi { get; set; }

        /// <summary>
        /// The initializer gives every new item 1, and the handler never changes it, so 1 is
        /// written for each item. When reading a document, an absent element also leaves 1.
        /// </summary>
        public byte CenaTyp { get; set; } = 1;
    }

    /// <summary>
    /// Proforma item with the same first five members as MoneyDataFaktVydPolozka. In place of
    /// CenaTyp defaulting to 1 it has TypCeny defaulting to 4, plus a nested NesklPolozka.
    /// </summary>
    [XmlType(AnonymousType = true)]
    [DesignerCategory("code")]
    [Serializable]
    public class MoneyDataFaktVydZalPolozka
    {
        public string Popis { get; set; }
        public short PocetMJ { get; set; }
        public byte SazbaDPH { get; set; }
        public decimal Cena { get; set; }
        public byte Poradi { get; set; }
        public byte TypCeny { get; set; } = 4;
        /// <summary>
        /// Created with the item, so every item serializes a NesklPolozka element holding PredPC 0.
        /// Setting it to null would drop that element.
        /// </summary>
        public MoneyDataFaktVydZalPolozkaNesklPolozka NesklPolozka { get; set; } = new MoneyDataFaktVydZalPolozkaNesklPolozka();
    }

    [XmlType(AnonymousType = true)]
    [DesignerCategory("code")]
    [Serializable]
    public class MoneyDataFaktVydZalPolozkaNesklPolozka
    {
        public byte PredPC { get; set; }
    }

    /// <summary>
    /// Owner block, filled by CreateOwnerModel from the first Setting row. The handler sets both
    /// names, both addresses, EMail, WWW, ICO and DIC. Tel, Fax, Mobil, Banka, KodPartn and the
    /// other reference-typed members stay null and are omitted, while Ucet, KodBanky and FyzOsoba
    /// are value types and are written as 0.
    /// </summary>
    [XmlType(AnonymousType = true)]
    [DesignerCategory("code")]
    [Serializable]
    public class MoneyDataFaktVydMojeFirma
    {
        private string nazevField;
        private MoneyDataFaktVydAdresa adresaField;
        private string obchNazevField;
        private MoneyDataFaktVydAdresa obchAdresaField;
        private MoneyDataFaktVydMojeFirmaTel telField;
        private MoneyDataFaktVydMojeFirmaFax faxField;
        private MoneyDataFaktVydMojeFirmaMobil mobilField;
        private string eMailField;
        private string wWWField;
        private string iCOField;
        private string dICField;
        private string bankaField;
        /// <summary>
        /// As a uint, Ucet holds at most 4294967295, cannot keep leading zeros and is written even
        /// when 0.
        /// </summary>
        private uint ucetField;
        private ushort kodBankyField;
        /// <summary>
        /// When set, the serializer adds an xsi:type attribute naming the runtime type of the
        /// value; null leaves the element out.
        /// </summary>
        private object kodPartnField;
        private byte fyzOsobaField;
        private string spisovaZnackaField;
        private string menaSymbField;
        private string menaKodField;

        public string Nazev
        {
            get
            {
                return this.nazevField;
            }
            set
            {
                this.nazevField = value;
            }
        }

        public MoneyDataFaktVydAdresa Adresa
        {
            get
            {
                return this.adresaField;
            }
            set
            {
                this.adresaField = value;
            }
        }

        public string ObchNazev
        {
            get
            {
                return this.obchNazevField;
            }
            set
            {
                this.obchNazevField = value;
            }
        }

        public MoneyDataFaktVydAdresa ObchAdresa
        {
            get
            {
                return this.obchAdresaField;
            }
            set
            {
                this.obchAdresaField = value;
            }
        }

        public MoneyDataFaktVydMojeFirmaTel Tel
        {
            get
            {
                return this.telField;
            }
            set
            {
                this.telField = value;
            }
        }

        public MoneyDataFaktVydMojeFirmaFax Fax
        {
            get
            {
                return this.faxField;
            }
            set
            {
                this.faxField = value;
            }
        }

        public MoneyDataFaktVydMojeFirmaMobil Mobil
        {
            get
            {
                return this.mobilField;
            }
            set
            {
                this.mobilField = value;
            }
        }

        public string EMail
        {
            get
            {
                return this.eMailField;
            }
            set
            {
                this.eMailField = value;
            }
        }

        public string WWW
        {
            get
            {
                return this.wWWField;
            }
            set
            {
                this.wWWField = value;
            }
        }

        public string ICO
        {
            get
            {
                return this.iCOField;
            }
            set
            {
                this.iCOField = value;
            }
        }

        public string DIC
        {
            get
            {
                return this.dICField;
            }
            set
            {
                this.dICField = value;
            }
        }

        public string Banka
        {
            get
            {
                return this.bankaField;
            }
            set
            {
                this.bankaField = value;
            }
        }

        public uint Ucet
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

        public ushort KodBanky
        {
            get
            {
                return this.kodBankyField;
            }
            set
            {
                this.kodBankyField = value;
            }
        }

        public object KodPartn
        {
            get
            {
                return this.kodPartnField;
            }
            set
            {
                this.kodPartnField = value;
            }
        }

        public byte FyzOsoba
        {
            get
            {
                return this.fyzOsobaField;
            }
            set
            {
                this.fyzOsobaField = value;
            }
        }

        public string SpisovaZnacka
        {
            get
            {
                return this.spisovaZnackaField;
            }
            set
            {
                this.spisovaZnackaField = value;
            }
        }

        public string MenaSymb
        {
            get
            {
                return this.menaSymbField;
            }
            set
            {
                this.menaSymbField = value;
            }
        }

        public string MenaKod
        {
            get
            {
                return this.menaKodField;
            }
            set
            {
                this.menaKodField = value;
            }
        }
    }

    /// <summary>
    /// Address shared by the party and owner blocks. Ulice, Misto, PSC and Stat are plain strings,
    /// each omitted when null. Both address builders take Stat from a country name through ?., so a
    /// missing country leaves Stat out.
    /// </summary>
    [XmlType(AnonymousType = true)]
    [DesignerCategory("code")]
    [Serializable]
    public class MoneyDataFaktVydAdresa
    {
        private string uliceField;
        private string mistoField;
        private string pSCField;
        private string statField;

        public string Ulice
        {
            get
            {
                return this.uliceField;
            }
            set
            {
                this.uliceField = value;
            }
        }

        public string Misto
        {
            get
            {
                return this.mistoField;
            }
            set
            {
                this.mistoField = value;
            }
        }

        public string PSC
        {
            get
            {
                return this.pSCField;
            }
            set
            {
                this.pSCField = value;
            }
        }

        public string Stat
        {
            get
            {
                return this.statField;
            }
            set
            {
                this.statField = value;
            }
        }

        /// <summary>
        /// Every new address starts with the Database.CountryCode.CzechRepublic constant. The
        /// handler sets Stat from the source row but never assigns KodStatu, so this default is
        /// what gets written for every address it builds.
        /// </summary>
        public string KodStatu { get; set; } = Database.CountryCode.CzechRepublic;
    }

    /// <summary>
    /// Pred is a short and Cislo a uint, so both are written as numbers even when 0. Klap is an
    /// object and is left out while null.
    /// </summary>
    [XmlType(AnonymousType = true)]
    [DesignerCategory("code")]
    [Serializable]
    public class MoneyDataFaktVydMojeFirmaTel
    {
        private short predField;
        private uint cisloField;
        private object klapField;

        public short Pred
        {
            get
            {
                return this.predField;
            }
            set
            {
                this.predField = value;
            }
        }

        public uint Cislo
        {
            get
            {
                return this.cisloField;
            }
            set
            {
                this.cisloField = value;
            }
        }

        public object Klap
        {
            get
            {
                return this.klapField;
            }
            set
            {
                this.klapField = value;
            }
        }
    }

    /// <summary>
    /// Every member is typed object, so each is omitted while null and, once set, carries an
    /// xsi:type for its runtime value. The handler leaves the Tel, Fax and Mobil blocks null.
    /// </summary>
    [XmlType(AnonymousType = true)]
    [DesignerCategory("code")]
    [Serializable]
    public class MoneyDataFaktVydMojeFirmaFax
    {
        private object predField;
        private object cisloField;
        private object klapField;

        public object Pred
        {
            get
            {
                return this.predField;
            }
            set
            {
                this.predField = value;
            }
        }

        public object Cislo
        {
            get
            {
                return this.cisloField;
            }
            set
            {
                this.cisloField = value;
            }
        }

        public object Klap
        {
            get
            {
                return this.klapField;
            }
            set
            {
                this.klapField = value;
            }
        }
    }

    /// <summary>
    /// Same object-typed pattern as the Fax block, with two members.
    /// </summary>
    [XmlType(AnonymousType = true)]
    [DesignerCategory("code")]
    [Serializable]
    public class MoneyDataFaktVydMojeFirmaMobil
    {
        private object predField;
        private object cisloField;

        public object Pred
        {
            get
            {
                return this.predField;
            }
            set
            {
                this.predField = value;
            }
        }

        public object Cislo
        {
            get
            {
                return this.cisloField;
            }
            set
            {
                this.cisloField = value;
            }
        }
    }
}
