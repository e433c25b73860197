Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

''' <summary>
''' Reklamace pro obchodníky
''' </summary>
<Table("servis_dealer")>
Public MustInherit Class ServisDealerBase
    Implements IQuantity, IStatus, IHistory

    ''' <summary>
    ''' Identifikační číslo
    ''' </summary>
    Public Property Id As Integer

    ''' <summary>
    ''' Aktuální status
    ''' </summary>
    Public Property IdStatus As Byte

    ''' <summary>
    ''' Identifikační číslo
    ''' </summary>
    Public Property IdProductIn As Integer?

    ''' <summary>
    ''' Identifikační číslo
    ''' </summary>
    Public Property IdProductOut As Integer?

    ''' <summary>
    ''' Řešení stavu
    ''' </summary>
    <StringLength(255)>
    Public Property Solution As String = String.Empty

    ''' <summary>
    ''' Identifikátor
    ''' </summary>
    <StringLength(50)>
    Public Property Identifier As String = String.Empty

    ''' <summary>
    ''' Poznámka (pouze pro přihlášeného uživatele)
    ''' </summary>
    <Column(TypeName:="text")>
    <StringLength(65535)>
    Public Property Note As String = String.Empty

    ''' <summary>
    ''' Název zboží
    ''' </summary>
    <StringLength(255)>
    Public Property ProductOutTitle As String = String.Empty

    ''' <summary>
    ''' Množství
    ''' </summary>
    Public Property ProductOutQuantity As Integer = 1

    ''' <summary>
    ''' Cena
    ''' </summary>
    Public Property ProductOutPrice As Decimal

    ''' <summary>
    ''' Datum odeslání 
    ''' </summary>
    <Column(TypeName:="date")>
    Public Property ProductOutDate As Date = Date.Now

    ''' <summary>
    ''' Popis závady
    ''' </summary>
    <Column(TypeName:="text")>
    <StringLength(65535)>
    Public Property ProductOutDefect As String = String.Empty

    ''' <summary>
    ''' Popis požadavku
    ''' </summary>
    <StringLength(255)>
    Public Property ProductOutRequest As String = String.Empty

    ''' <summary>
    ''' Název zboží
    ''' </summary>
    <StringLength(255)>
    Public Property ProductInTitle As String = String.Empty

    ''' <summary>
    ''' Množství
    ''' </summary>
    Public Property ProductInQuantity As Integer = 1

    ''' <summary>
    ''' Cena
    ''' </summary>
    Public Property ProductInPrice As Decimal

    ''' <summary>
    ''' Datum odeslání 
    ''' </summary>
    <Column(TypeName:="date")>
    Public Property ProductInDate As Date = Date.Now

    ''' <summary>
    ''' Odeslané zboží
    ''' </summary>
    Public Overridable Property OutgoingProduct As ProductBase

    ''' <summary>
    ''' Vrácené zboží
    ''' </summary>
    Public Overridable Property IncomingProduct As ProductBase

    ''' <summary>
    ''' Odeslané mobilní zboží
    ''' </summary>
    Public Overridable Property ProductSerialUsageOut As New BindingList(Of ProductSerialUsageBase)

    ''' <summary>
    ''' Přijaté mobilní zboží
    ''' </summary>
    Public Overridable Property ProductSerialUsageIn As New BindingList(Of ProductSerialUsageBase)

    ''' <summary>
    ''' Status
    ''' </summary>
    <ForeignKey("IdStatus")>
    Public Overridable Property Status As ServisDealerStatus

    ''' <summary>
    ''' Textová hodnota stavu servisu
    ''' </summary>
    Public ReadOnly Property StatusValue As String
        Get
            ' Throws NullReferenceException when Status has not been loaded or assigned.
            Return Status.Value
        End Get
    End Property

    ''' <summary>
    ''' Množství mobilních zařízení
    ''' </summary>
    Public ReadOnly Property ProductInQuantitySerial As Integer
        Get
            Return ProductSerialUsageIn.Count
        End Get
    End Property

    ''' <summary>
    ''' Celkové množství
    ''' </summary>
    Public ReadOnly Property ProductInQuantityTotal As Integer
        Get
            ' This is the plain quantity plus one per serial-numbered device. For example,
            ' ProductInQuantity 2 with 3 serial entries gives 5.
            Return ProductInQuantity + ProductInQuantitySerial
        End Get
    End Property

    ''' <summary>
    ''' Množství odeslaných mobilních zařízení
    ''' </summary>
    Public ReadOnly Property ProductOutQuantitySerial As Integer
        Get
            Return ProductSerialUsageOut.Count
        End Get
    End Property

    ''' <summary>
    ''' Výpočet množství odeslaného zboží s využitím celkového množství zařízení typu mobil
    ''' </summary>
    Public ReadOnly Property ProductOutQuantityTotal As Integer
        Get
            ' The outgoing total is the same sum: ProductOutQuantity plus the number of outgoing
            ' serial entries.
            Return ProductOutQuantity + ProductOutQuantitySerial
        End Get
    End Property

    ''' <summary>
    ''' Přidání záznamu do historie
    ''' </summary>
    ''' <param name="Message">Text zprávy</param>
    ''' <param name="Database">Instance kontextu</param>
    Public Sub AddHistory(Message As String, Database As Context) Implements IHistory.AddHistory
    End Sub

    ''' <summary>
    ''' Změna stavu servisu
    ''' </summary>
    ''' <param name="NewStatus">novýStav</param>
    ''' <param name="Database">Databázový kontext</param>
    Public Sub ChangeStatus(NewStatus As Object, Database As Context) Implements IStatus.ChangeStatus
        ' Throws InvalidCastException unless NewStatus is a ServisDealerStatus. Only the
        ' navigation property is set here, and IdStatus is not assigned.
        Status = CType(NewStatus, ServisDealerStatus)
        ' This runs after the assignment so the message names the new status rather than the old
        ' one.
        AddHistory("Stav reklamace změněn na '" & Status.Value & "'", Database)
    End Sub

    ''' <summary>
    ''' Elektronický servi - smazání obsahu příchozího zboží
    ''' </summary>
    Public Sub ClearIncomingItem()
        ' Leaves an empty incoming side. Quantity becomes 0 rather than the default 1, the date
        ' goes back to now because Date cannot be empty, and serial entries are removed, so
        ' ProductInQuantityTotal becomes 0.
        IncomingProduct = Nothing
        ProductInTitle = ""
        ProductInQuantity = 0
        ProductInPrice = 0
        ProductInDate = Date.Now
        ProductSerialUsageIn.Clear()
    End Sub

    ''' <summary>
    ''' Elektronický servi - smazání obsahu odchozího zboží
    ''' </summary>
    Public Sub ClearOutgoingItem()
        ' Applies the same reset to the outgoing side and also blanks the defect and request text,
        ' so ProductOutQuantityTotal becomes 0.
        OutgoingProduct = Nothing
        ProductOutTitle = ""
        ProductOutQuantity = 0
        ProductOutPrice = 0
        ProductOutDate = Date.Now
        ProductOutDefect = ""
        ProductOutRequest = ""
        ProductSerialUsageOut.Clear()
    End Sub

    ''' <summary>
    ''' Vrátí množství záznamu.
    ''' </summary>
    ''' <param name="Type">prázdný = celkové množství, item_in = množství vrátitého zboží, item_out = množství odeslaného zboží</param>
    Public Function GetQuantity(Optional Type As String = Nothing) As Integer Implements IQuantity.GetQuantity
        ' Only the exact strings item_in and item_out match. Nothing or any other value returns 0.
        ' The serial-device counts are not added here.
        Select Case Type
            Case "item_in" : Return ProductInQuantity
            Case "item_out" : Return ProductOutQuantity
            Case Else : Return 0
        End Select
    End Function

    ''' <summary>
    ''' Nastaví množství záznamu
    ''' </summary>
    ''' <param name="Type">prázdný = celkové množství, item_in = množství vrátitého zboží, item_out = množství odeslaného zboží</param>
    Public Sub SetQuantity(Value As Integer, Optional Type As String = Nothing) Implements IQuantity.SetQuantity
        ' Any Type other than item_in or item_out, including Nothing, leaves both quantities
        ' unchanged.
        Select Case Type
            Case "item_in" : ProductInQuantity = Value
            Case "item_out" : ProductOutQuantity = Value
        End Select
    End Sub

End Class
