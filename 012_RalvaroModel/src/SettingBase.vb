' Describes one row of the setting table as an abstract Entity Framework entity that only derived
' classes can instantiate. It holds mail server access, list view options, owner contact details
' with logo and signature images, and defaults for assembly, parcels, orders, sales, servis and
' invoices. Nullable id properties link to the navigation properties at the end through ForeignKey
' attributes.
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

<Table("setting")>
Public MustInherit Class SettingBase
    ''' <summary>
    ''' The database does not generate this key, so code must assign Id before the row is inserted.
    ''' </summary>
    <DatabaseGenerated(DatabaseGeneratedOption.None)>
    Public Property Id As Integer

    ''' <summary>
    ''' StringLength caps each text at the given number of characters, both for validation and for
    ''' the column size.
    ''' </summary>
    <StringLength(100)>
    Public Property MailServer As String = String.Empty

    Public Property MailPort As Integer
    Public Property MailSSL As Boolean
    <StringLength(100)>
    Public Property MailLogin As String = String.Empty

    <StringLength(100)>
    Public Property MailPassword As String = String.Empty

    ''' <summary>
    ''' Unlike the other strings, MailBcc has no default and stays Nothing until it is assigned.
    ''' </summary>
    <StringLength(100)>
    Public Property MailBcc As String
    <StringLength(100)>
    Public Property MailSenderAddress As String = String.Empty ' Email odesílatele

    <StringLength(100)>
    Public Property MailSenderName As String = String.Empty ' Jméno odesílatele

    Public Property MailAuthentication As Boolean
    Public Property MailSenderNotify As Boolean

    Public Property ViewFulltextSearch As Boolean
    Public Property ViewPageSize As Integer

    <StringLength(100)>
    Public Property OwnerCompany As String = String.Empty

    <StringLength(50)>
    Public Property OwnerName As String = String.Empty

    <StringLength(50)>
    Public Property OwnerSurname As String = String.Empty

    <StringLength(50)>
    Public Property OwnerStreet As String = String.Empty

    <StringLength(50)>
    Public Property OwnerCity As String = String.Empty

    <StringLength(5)>
    Public Property OwnerZip As String = String.Empty

    <StringLength(20)>
    Public Property OwnerPhone As String = String.Empty

    <StringLength(100)>
    Public Property OwnerEmail As String = String.Empty

    <StringLength(100)>
    Public Property OwnerWww As String = String.Empty

    <StringLength(20)>
    Public Property OwnerIco As String = String.Empty

    <StringLength(20)>
    Public Property OwnerDic As String = String.Empty

    ''' <summary>
    ''' mediumblob is a MySQL column type, so the logo and signature image bytes are stored inside
    ''' the row itself.
    ''' </summary>
    <Column(TypeName:="mediumblob")>
    Public Property OwnerLogo As Byte()

    <Column(TypeName:="mediumblob")>
    Public Property OwnerSignature As Byte()

    Public Property OwnerIsVatPayer As Boolean

    Public Property AssemblyEnabled As Boolean

    Public Property AssemblyQuantityDecimalEnabled As Boolean

    Public Property ParcelComposeEnabled As Boolean

    Public Property ParcelPriceRound As Boolean

    Public Property ParcelPriceSource As ParcelPriceSourceType
    Public Property ParcelPriceValue As Decimal
    Public Property ParcelVariabSource As ParcelVariabSourceType

    ''' <summary>
    ''' A Nothing value in any of these nullable ids means no template, bank account or status is
    ''' linked.
    ''' </summary>
    Public Property OrderCompleteMailTemplate As Integer?

    Public Property OrderCompletePrepay As Short?
    Public Property OrderCompletePostpay As Short?
    Public Property OrderCompleteParcel As Boolean

    Public Property OrderDefaultBankAccountId As Short?

    Public Property SellBuyIntegrationEnabled As Boolean
    Public Property SellDefaultDeliveryTypeId As Short
    Public Property SellDefaultStatusId As Short
    Public Property SellInvoiceCreationOrder As SellInvoiceCreationOrder
    Public Property SellItemPriceSource As SellItemPriceSource
    Public Property SellItemVatIncluded As Boolean
    Public Property SellItemVatRate As Byte
    Public Property SellPostageVatIncluded As Boolean
    Public Property SellPostageVatRate As Byte
    Public Property ServisCustomerCompleteStatus As Byte?
    Public Property ServisCustomerCompleteMailTemplate As Integer?
    Public Property ServisCustomerCompleteRemovePrints As Boolean
    Public Property ServisCustomerBulkCompleteMailTemplate As Integer?
    Public Property InvoiceProformaPercent As Short

    Public Property FirstStart As Boolean

    ''' <summary>
    ''' Each navigation property resolves through the named id property; Overridable lets Entity
    ''' Framework substitute a lazy-loading proxy when proxies are enabled.
    ''' </summary>
    <ForeignKey(NameOf(OrderCompleteMailTemplate))>
    Public Overridable Property EmailTemplateOrderComplete As TemplateEmail

    <ForeignKey(NameOf(ServisCustomerCompleteMailTemplate))>
    Public Overridable Property EmailTemplateServisCustomerComplete As TemplateEmail

    <ForeignKey(NameOf(ServisCustomerBulkCompleteMailTemplate))>
    Public Overridable Property EmailTemplateServisCustomerBulkComplete As TemplateEmail

    <ForeignKey(NameOf(OrderDefaultBankAccountId))>
    Public Overridable Property OrderDefaultBankAccount As BankAccount

    <ForeignKey(NameOf(ServisCustomerCompleteStatus))>
    Public Overridable Property ServisCustomerStatusComplete As ServisCustomerStatus

    ''' <summary>
    ''' Enum members are stored as integers by default and start at 0, so Order is 0, Fixed is 1 and
    ''' None is 2; inserting or reordering members changes the meaning of rows already saved.
    ''' </summary>
    Public Enum ParcelPriceSourceType
        Order
        Fixed
        None
    End Enum

    ''' <summary>
    ''' Stored rows hold Order as 0 and Invoice as 1.
    ''' </summary>
    Public Enum ParcelVariabSourceType
        Order
        Invoice
    End Enum
End Class
