Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

<Table("notification")>
Public Class Notification

    Public Property Id As Integer

    ''' <summary>
    ''' Bracketed because Date is a Visual Basic keyword. Column keeps the database name Date.
    ''' </summary>
    <Column("Date")>
    Public Property [Date] As Date

    ''' <summary>
    ''' A free string of up to 50 characters, not an enum like Log.Type.
    ''' </summary>
    <StringLength(50)>
    Public Property Type As String = String.Empty

    <StringLength(65535), Column(TypeName:="text")>
    Public Property Message As String = String.Empty

End Class
