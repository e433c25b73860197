' Maps a customer service claim that tracks an incoming and an outgoing product. Each side has its
' own title, quantity, price, dates and serial usage list. Totals add the plain quantity to the
' count of serial usages on that side. IQuantity reads and writes the plain quantities through
' "item_in" and "item_out" keys. ChangeStatus sets Status and logs the new status value through
' AddHistory.
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

''' <summary>
''' Sklad produktu
''' </summary>
<Table("servis_customer")>
Public MustInherit Class ServisCustomerBase
    Implements IQuantity, IStatus, IHistory

    Public Sub New()
    End Sub

#Region "Property"

    Property Id As Integer

    Property IdStatus As Byte

    Property IdProductIn As Integer?

    Property IdProductOut As Integer?

    ''' <summary>
    ''' Vyřešení požadavku
    ''' </summary>
    <StringLength(255)>
    Property Solution As String = String.Empty

    ''' <summary>
    ''' Číslo protokolu
    ''' </summary>
    <StringLength(50)>
    Property Identifier As String = String.Empty

    ''' <summary>
    ''' Poznámka
    ''' </summary>
    <StringLength(65535), Column(TypeName:="text")>
    Property Note As String = String.Empty

    ''' <summary>
    ''' Výrobce+Typ
    ''' </summary>
    <StringLength(255)>
    Property ProductInTitle As String = String.Empty

    ''' <summary>
    ''' Defaults to 1 on a new claim, while ClearIncomingItem sets it to 0.
    ''' </summary>
    Property ProductInQuantity As Integer = 1

    Property ProductInPrice As Decimal

    <Column(TypeName:="date")>
    Property ProductInDate As Date = Date.Now

    <Column(TypeName:="date")>
    Property ProductInDateBuy As Date = Date.Now

    ''' <summary>
    ''' Závada
    ''' </summary>
    <StringLength(65535), Column(TypeName:="text")>
    Property ProductInDefect As String = String.Empty

    <StringLength(255)>
    Property ProductInRequest As String = String.Empty

    ''' <summary>
    ''' Výrobce+Typ
    ''' </summary>
    <StringLength(255)>
    Property ProductOutTitle As String = String.Empty

    Property ProductOutQuantity As Integer = 1

    Property ProductOutPrice As Decimal

    <Column(TypeName:="date")>
    Property ProductOutDate As Date = Date.Now

#End Region

#Region "Relation"

    ''' <summary>
    ''' Set to Nothing by ClearIncomingItem, while the IdProductIn value is left as it is.
    ''' </summary>
    Overridable Property IncomingProduct As ProductBase

    Overridable Property OutgoingProduct As ProductBase

    Overridable Property ProductSerialUsageIn As BindingList(Of ProductSerialUsageBase) = New BindingList(Of ProductSerialUsageBase)

    Overridable Property ProductSerialUsageOut As BindingList(Of ProductSerialUsageBase) = New BindingList(Of ProductSerialUsageBase)

    <ForeignKey("IdStatus")>
    Overridable Property Status As ServisCustomerStatus

#End Region

#Region "Function"

    ''' <summary>
    ''' Reads through Status, so it fails when Status has not been set or loaded.
    ''' </summary>
    ReadOnly Property StatusValue As String
        Get
            Return Status.Value
        End Get
    End Property

    ReadOnly Property ProductInQuantitySerial As Integer
        Get
            Return ProductSerialUsageIn.Count
        End Get
    End Property

    ''' <summary>
    ''' Adds the plain quantity to the serial usage count: quantity 2 with 3 serial usages gives 5.
    ''' </summary>
    ReadOnly Property ProductInQuantityTotal As Integer
        Get
            Return ProductInQuantity + ProductInQuantitySerial
        End Get
    End Property

    ReadOnly Property ProductOutQuantitySerial As Integer
        Get
            Return ProductSerialUsageOut.Count
        End Get
    End Property

    ''' <summary>
    ''' Built the same way as the incoming total, from ProductOutQuantity and the
    ''' ProductSerialUsageOut count.
    ''' </summary>
    ReadOnly Property ProductOutQuantityTotal As Integer
        Get
            Return ProductOutQuantity + ProductOutQuantitySerial
        End Get
    End Property

    Public Sub AddHistory(Message As String, Database As Context) Implements IHistory.AddHistory

    End Sub

    ''' <summary>
    ''' DirectCast fails for any object that is not a ServisCustomerStatus. A Nothing status passes
    ''' the cast but then fails when its Value is read for the history text.
    ''' </summary>
    Sub ChangeStatus(NewStatus As Object, Database As Context) Implements IStatus.ChangeStatus
        Status = DirectCast(NewStatus, ServisCustomerStatus)
        AddHistory("Stav reklamace změněn na '" & Status.Value & "'", Database)
    End Sub

    ''' <summary>
    ''' Resets the incoming side to empty values: quantity 0, dates set to now, and the serial list
    ''' emptied. The outgoing side is not touched.
    ''' </summary>
    Sub ClearIncomingItem()
        IncomingProduct = Nothing
        ProductInTitle = ""
        ProductInQuantity = 0
        ProductInPrice = 0
        ProductInDate = Date.Now
        ProductInDateBuy = Date.Now
        ProductInDefect = ""
        ProductInRequest = ""
        ProductSerialUsageIn.Clear()
    End Sub

    Sub ClearOutgoingItem()
        OutgoingProduct = Nothing
        ProductOutTitle = ""
        ProductOutQuantity = 0
        ProductOutPrice = 0
        ProductOutDate = Date.Now
        ProductSerialUsageOut.Clear()
    End Sub

    ''' <summary>
    ''' Reads only the plain quantities, without serial usages. Any other key, including the default
    ''' Nothing, returns 0.
    ''' </summary>
    Function GetQuantity(Optional Type As String = Nothing) As Integer Implements IQuantity.GetQuantity
        Select Case Type
            Case "item_in" : Return ProductInQuantity
            Case "item_out" : Return ProductOutQuantity
            Case Else : Return 0
        End Select
    End Function

    ''' <summary>
    ''' An unknown or Nothing key changes nothing and raises no error.
    ''' </summary>
    Sub SetQuantity(Value As Integer, Optional Type As String = Nothing) Implements IQuantity.SetQuantity
        Select Case Type
            Case "item_in" : ProductInQuantity = Value
            Case "item_out" : ProductOutQuantity = Value
        End Select
    End Sub


#End Region

End Class
