/*
 * Declares the XML-serializable data types for the webapi.aukro.cz service.php endpoint. Every
 * class carries an XmlType attribute naming that namespace, so XmlSerializer qualifies their
 * elements with it. Most classes have empty bodies. The ones with members are plain field-backed
 * properties: FieldsValue pairs an fid with one slot per value kind, TagNameStruct wraps one
 * string, and VariantStruct pairs an fid with an array of VariantQuantityStruct mask and quantity
 * entries. The properties only store values, so the serializer reads and writes them in any order,
 * with no calls needed beforehand.
 */
using System.Xml.Serialization;

namespace Ralvaro.Platform.Integration.Aukro.cz.aukro.webapi {

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class AlcoholDataStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class BidItemStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class BidListStruct2 { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class BlackListStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class CatInfoType { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class CategoriesListType { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class CategoryData { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class ChangedItemStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class CompanyExtraDataStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class CompanySecondAddressStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class CountryInfoType { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class DealsStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class FeedbackList { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class FeedbackManyStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class FeedbackResultStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class FieldsValue {
        /// <summary>
        /// XmlSerializer ignores private fields and reaches this value only through the public fid
        /// property. If the fid element is absent from the received XML, the value stays at its
        /// default of 0.
        /// </summary>
        private int fidField;
        /// <summary>
        /// Each fvalue field is a separate slot. Setting one never clears or checks the others, so
        /// a caller may fill several at once and the serializer writes each of them. A null string
        /// produces no element at all.
        /// </summary>
        private string fvalueStringField;
        private int fvalueIntField;
        private float fvalueFloatField;
        /// <summary>
        /// XmlSerializer writes a byte array as base64 text (xs:base64Binary) by default, so the
        /// raw bytes travel encoded inside the fvalueImage element and are decoded back into an
        /// array on read.
        /// </summary>
        private byte[] fvalueImageField;
        /// <summary>
        /// Typed as float, like fvalueFloat, so the text the service sends in this element must
        /// parse as a floating-point number. Text in another format makes deserialization throw
        /// instead of filling the field.
        /// </summary>
        private float fvalueDatetimeField;
        /// <summary>
        /// No XmlElement attribute renames the properties, so each property name becomes its
        /// element name in the service namespace, such as fid or fvalueString.
        /// </summary>
        public int fid { get { return this.fidField; } set { this.fidField = value; } }
        public string fvalueString { get { return this.fvalueStringField; } set { this.fvalueStringField = value; } }
        public int fvalueInt { get { return this.fvalueIntField; } set { this.fvalueIntField = value; } }
        public float fvalueFloat { get { return this.fvalueFloatField; } set { this.fvalueFloatField = value; } }
        public byte[] fvalueImage { get { return this.fvalueImageField; } set { this.fvalueImageField = value; } }
        public float fvalueDatetime { get { return this.fvalueDatetimeField; } set { this.fvalueDatetimeField = value; } }
    }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class FilledPostBuyFormsStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class FilterOptionsType { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class FiltersListType { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class FinishFailureStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class FinishItemsStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class InvoiceDataStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class ItemDescriptionStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class ItemInfoStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class ItemPostBuyDataStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class ItemTemplateCreateStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class ItemsListType { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class NotSoldFilterOptionsStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class NotSoldItemStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class NotWonItemStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class PackageInfoStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class PaymentMethodStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class PaymentsInfoStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class PharmacyDataStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class PharmacyRecipientDataStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class PostBuyFormDataStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class PostBuyFormPackageInfoStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class ReasonInfoType { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class RelatedPersonsStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class SellFilterOptionsStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class SellFormFieldsForCategoryStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class SellFormType { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class SellItemStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class SellRatingAveragePerMonthStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class SellRatingAverageStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class SellRatingDetailStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class SellRatingEstimationStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class SellRatingInfoStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class ShipmentDataStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class SiteJournal { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class SiteJournalDealsInfoStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class SiteJournalDealsStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class SoldFilterOptionsStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class SoldItemStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class SortOptionsStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class SortOptionsType { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class StateInfoStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class SysStatusType { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class TagNameStruct {
        /// <summary>
        /// This is the class's only field. A null value means the tagName element is left out when
        /// the object is serialized.
        /// </summary>
        private string tagNameField;
        /// <summary>
        /// The public property is the only path the serializer uses to read or fill the wrapped
        /// string.
        /// </summary>
        public string tagName { get { return this.tagNameField; } set { this.tagNameField = value; } }
    }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class UserBlackListAddResultStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class UserBlackListStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class UserDataStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class UserIncomingPaymentStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class UserPayoutStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class VariantQuantityStruct {
        /// <summary>
        /// The mask is stored as a 64-bit long rather than an int, so values outside the int range
        /// survive a serialize and deserialize round trip unchanged.
        /// </summary>
        private long maskField;
        /// <summary>
        /// This is the count paired with the mask in the same entry. The class does not limit its
        /// range, so negative or zero values pass through as given.
        /// </summary>
        private int quantityField;
        /// <summary>
        /// Both properties map directly to their backing fields, so whatever the caller sets is
        /// exactly what the serializer writes.
        /// </summary>
        public long mask { get { return this.maskField; } set { this.maskField = value; } }
        public int quantity { get { return this.quantityField; } set { this.quantityField = value; } }
    }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class VariantStruct {
        /// <summary>
        /// This identifier is kept beside the quantities array. The class itself does not relate
        /// fid to the masks in that array.
        /// </summary>
        private int fidField;
        /// <summary>
        /// A null array produces no quantities wrapper element. An empty array produces an empty
        /// wrapper, so the receiver can tell the two cases apart.
        /// </summary>
        private VariantQuantityStruct[] quantitiesField;
        /// <summary>
        /// The element name is fid, the same name FieldsValue uses for its identifier. The two
        /// classes still serialize independently of each other.
        /// </summary>
        public int fid { get { return this.fidField; } set { this.fidField = value; } }
        /// <summary>
        /// XmlArrayItem puts each entry in an item element inside the quantities wrapper. For
        /// example, two entries serialize as a quantities element holding two item children, each
        /// with mask and quantity. IsNullable=false means a null entry is not written as an xsi:nil
        /// placeholder.
        /// </summary>
        [XmlArrayItem("item", IsNullable=false)]
        public VariantQuantityStruct[] quantities { get { return this.quantitiesField; } set { this.quantitiesField = value; } }
    }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class WaitFeedbackStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class WatchItemStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class WatchListInfoStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class WatchedItemStruct { }

    [XmlType(Namespace="https://webapi.aukro.cz/service.php")]
    public partial class WonItemStruct { }
}
