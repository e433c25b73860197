' Maps a sell (invoice) document with its bank details, a timestamped history and linked XML shop
' orders. AddBankAccount links the account, copies its number and bank code onto the document, and
' writes a history entry through AddHistory. Export works through IExportable: GetAttributeList
' names the exportable fields, and GetRelatedObjects returns an empty list.
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

''' <summary>
''' Prodejní doklad - Faktura
''' </summary>
<Table("sell")>
Public MustInherit Class SellBase
    Implements IExportable, IHistory

    Public Sub New()
    End Sub

#Region "Property"

    ''' <summary>
    ''' ID
    ''' </summary>
    Property Id As Integer

    ''' <summary>
    ''' Datum vytvoření
    ''' </summary>
    <Column("DateCreated", TypeName:="date")>
    Property DateCreated As Date = Date.Now

    ''' <summary>
    ''' Datum odeslání
    ''' </summary>
    Property DateSent As Date?

    ''' <summary>
    ''' Poznámka faktury
    ''' </summary>
    <StringLength(65535), Column(TypeName:="text")>
    Property Note As String = String.Empty

    ''' <summary>
    ''' ID bankovního účtu
    ''' </summary>
    Property IdBank As Short?

    ''' <summary>
    ''' Variabilní symbol
    ''' </summary>
    <StringLength(20)>
    Property Variab As String = String.Empty

    ''' <summary>
    ''' Číslo účtu
    ''' </summary>
    <StringLength(20)>
    Property Account As String = String.Empty

    ''' <summary>
    ''' Banka
    ''' </summary>
    <StringLength(4), Column(TypeName:="char")>
    Property Bank As String = String.Empty

    ''' <summary>
    ''' Současný stav
    ''' </summary>
    <StringLength(50)>
    Property Identifier As String = String.Empty

    ''' <summary>
    ''' Links BankAccount to the nullable IdBank column, so a document may have no bank account.
    ''' </summary>
    <ForeignKey("IdBank")>
    Overridable Property BankAccount As BankAccount

    ''' <summary>
    ''' Starts empty; AddHistory appends to it, and the entries persist only when the context later
    ''' saves the sell.
    ''' </summary>
    Overridable Property History As BindingList(Of SellHistory) = New BindingList(Of SellHistory)

    Overridable Property ShopXmlOrder As BindingList(Of IntegrationXmlOrder) = New BindingList(Of IntegrationXmlOrder)

#End Region

#Region "Method"

    ''' <summary>
    ''' Stamps the message with the current local time, not the document date. The entry is created
    ''' from the context's SellHistory set and becomes related only by being added to History.
    ''' Nothing is saved here.
    ''' </summary>
    Sub AddHistory(Message As String, Database As Context) Implements IHistory.AddHistory
        Dim Item As SellHistory = Database.SellHistory.Create
        With Item
            .Date = Date.Now
            .Message = Message
        End With
        History.Add(Item)
    End Sub

    ''' <summary>
    ''' Copies Account and Bank as plain strings, so the document keeps them even if the linked
    ''' account changes later. A Nothing account fails on the first member access, before anything
    ''' is logged.
    ''' </summary>
    Sub AddBankAccount(ByRef Account As BankAccount, ByRef Database As Context)
        BankAccount = Account
        Me.Account = Account.Account
        Bank = Account.Bank
        AddHistory("Přidán bankovní úèet '" & Account.Name & "'", Database)
    End Sub

    Public Function GetAttribute(Name As String) As String Implements IExportable.GetAttribute

    End Function

    Overridable Function GetRelatedObject(Name As String) As Object Implements IExportable.GetRelatedObject

    End Function

    ''' <summary>
    ''' Returns a new empty list on every call, whatever name is asked for.
    ''' </summary>
    Public Function GetRelatedObjects(Name As String, DB As Context) As List(Of IExportable) Implements IExportable.GetRelatedObjects
        Return New List(Of IExportable)
    End Function

    ''' <summary>
    ''' Fixed export field names in a fixed order; a new instance is built on each call.
    ''' </summary>
    Function GetAttributeList() As List(Of String)
        Return New List(Of String) From {"id", "status", "payment", "delivery", "identifier", "create_date", "postage", "note", "inv_company", "inv_name", "inv_surname", "inv_street", "inv_city", "inv_zip", "inv_country", "ico", "dic", "post_company", "post_name", "post_surname", "post_street", "post_city", "post_zip", "post_country", "phone", "email", "barcode", "variab", "price", "account", "bank", "id_invoice"}
    End Function

    Function GetValue(Name As String) As Object Implements IExportable.GetValue

    End Function

#End Region

End Class
