Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

''' <summary>
''' Reklamace pro obchodníky u kterých se neřeší konkrétní výrobek
''' </summary>
<Table("servis_dealer_bulk")>
Public Class ServisDealerBulkBase
    Implements IHistory
    ''' <summary>
    ''' Identifikační číslo
    ''' </summary>
    Public Property Id As Integer

    ''' <summary>
    ''' Datum přijetí / vystavení
    ''' </summary>
    <Column("Date", TypeName:="date")>
    Public Property [Date] As Date = Date.Now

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
    ''' Přidání záznamu do historie
    ''' </summary>
    ''' <param name="Message">Text zprávy</param>
    ''' <param name="Database">Instance kontextu</param>
    Public Sub AddHistory(Message As String, Database As Context) Implements IHistory.AddHistory
    End Sub
End Class
