Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

<Table("log")>
Public Class Log

    Public Property Id As Integer

    Public Property Type As LogType

    ''' <summary>
    ''' Stored as a text column. The length check matches that column's 65535-character limit.
    ''' </summary>
    <StringLength(65535), Column(TypeName:="text")>
    Public Property Content As String = String.Empty

End Class
