Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

<Table("invoice_prefix")>
Public Class InvoicePrefix

    ''' <summary>
    ''' String primary key of at most eight characters, empty by default.
    ''' </summary>
    <Key, StringLength(8)>
    Public Property Id As String = String.Empty

    Public Property Type As InvoiceType

    Public Property Enabled As Boolean

    Public Property Length As Integer

End Class
