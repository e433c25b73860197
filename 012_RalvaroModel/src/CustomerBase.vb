' Base entity for a customer row in the "customer" table. It holds two parallel address blocks
' (Inv and Post), contact and tax identifiers, a score and a seller flag. StringLength caps each
' text column. Every string property starts as an empty string, so a new instance never carries
' Nothing in those fields. ShopXmlCustomer is an overridable navigation collection of linked
' integration records, and FullInvName is a computed, unmapped convenience value.
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

<System.ComponentModel.DataAnnotations.Schema.Table("customer")>
Public MustInherit Class CustomerBase
    Public Property Id As Integer

    <StringLength(100)>
    Public Property InvCompany() As String = String.Empty

    <StringLength(50)>
    Public Property InvName() As String = String.Empty

    <StringLength(50)>
    Public Property InvSurname() As String = String.Empty

    <StringLength(50)>
    Public Property InvStreet() As String = String.Empty

    <StringLength(50)>
    Public Property InvCity As String = String.Empty

    ''' <summary>
    ''' Zip codes are capped at five characters, and the postal block below keeps the same limit.
    ''' </summary>
    <StringLength(5)>
    Public Property InvZip As String = String.Empty

    <StringLength(100)>
    Public Property PostCompany() As String = String.Empty

    <StringLength(50)>
    Public Property PostName() As String = String.Empty

    <StringLength(50)>
    Public Property PostSurname() As String = String.Empty

    <StringLength(50)>
    Public Property PostStreet() As String = String.Empty

    <StringLength(50)>
    Public Property PostCity() As String = String.Empty

    <StringLength(5)>
    Public Property PostZip() As String = String.Empty
    <StringLength(100)>
    <System.ComponentModel.DataAnnotations.DataType(DataType.EmailAddress)>
    Public Property Email() As String = String.Empty

    <StringLength(20)>
    Public Property Phone1() As String = String.Empty

    <StringLength(20)>
    Public Property Phone2() As String = String.Empty

    <StringLength(20)>
    Public Property Ico() As String = String.Empty

    <StringLength(20)>
    Public Property Dic() As String = String.Empty

    ''' <summary>
    ''' The enum default is its first member, so a new customer's Score is Positive unless it is
    ''' set.
    ''' </summary>
    Public Property Score As ScoreType

    Public Property Seller As Boolean

    Public Property SellerDeliveryTimeRange As String = String.Empty

    ''' <summary>
    ''' The collection is created up front, so items can be added before any load without a null
    ''' check.
    ''' </summary>
    Public Overridable Property ShopXmlCustomer As System.ComponentModel.BindingList(Of IntegrationXmlCustomer) = New System.ComponentModel.BindingList(Of IntegrationXmlCustomer)

    ''' <summary>
    ''' NotMapped keeps this property out of the table. It joins the first name and surname with one
    ''' space, so two empty parts give a single space.
    ''' </summary>
    <NotMapped>
    Public ReadOnly Property FullInvName As String
        Get
            Return InvName & " " & InvSurname
        End Get
    End Property

    Public Enum ScoreType
        Positive
        Neutral
        Negative
    End Enum

End Class
