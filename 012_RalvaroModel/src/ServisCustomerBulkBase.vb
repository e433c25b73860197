' Maps a servis_customer_bulk row with a date, a protocol number and a note, and takes part in
' IHistory.
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

<Table("servis_customer_bulk")>
Public MustInherit Class ServisCustomerBulkBase
    Implements IHistory

#Region "Property"

    Property Id As Integer

    ''' <summary>
    ''' Stored as a date column, so the time part of the Date.Now default is not kept.
    ''' </summary>
    <Column("Date", TypeName:="date")>
    Property [Date] As Date = Date.Now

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

#End Region

#Region "Function"

    Public Sub AddHistory(Message As String, Database As Context) Implements IHistory.AddHistory

    End Sub

#End Region

End Class
