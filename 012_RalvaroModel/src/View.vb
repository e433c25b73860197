' Maps database tables that describe list views to Entity Framework entities, using data
' annotations. A View owns its ViewColumn and ViewFilter sets, which are linked back to it by
' IdView, and it can point to one column as its sort column through IdSortColumn. It also holds
' per-output permissions, which IsExportAllowed looks up by template name. ViewColumnUser uses the
' column's key as its own key, so it forms a one-to-one layout record for a column.
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

<Table("view")> _
Public Class View

    ''' <summary>
    ''' Strings start empty and both collections start as empty sets, so a new View can take columns
    ''' and filters before it is saved.
    ''' </summary>
    Sub New()
        Me.Id = String.Empty
        Me.Filter = String.Empty
        Me.Name = String.Empty

        Me.ViewColumn = New HashSet(Of ViewColumn)
        Me.ViewFilter = New HashSet(Of ViewFilter)
    End Sub

    <StringLength(50)> Public Property Id As String
    ''' <summary>
    ''' Nullable because a view may have no sort column; when set, it holds the key of SortColumn.
    ''' </summary>
    Public Property IdSortColumn As Integer?
    Public Property FirstRow As Integer
    Public Property FirstColumn As Integer
    Public Property CurrentRow As Integer
    Public Property Offset As Integer
    Public Property SortOrder As Boolean
    <StringLength(255)> Public Property Filter As String
    <StringLength(50)> Public Property Name As String
    Public Property AllowPrint As Boolean
    Public Property AllowEmail As Boolean
    Public Property AllowCsvExport As Boolean
    Public Property AllowXmlExport As Boolean

    <ForeignKey("IdSortColumn")>
    Public Overridable Property SortColumn As ViewColumn
    Public Overridable Property Template As ComponentModel.BindingList(Of Template)
    Public Overridable Property ViewColumn As HashSet(Of ViewColumn)
    <ForeignKey("IdView")>
    Public Overridable Property ViewFilter As HashSet(Of ViewFilter)

    ''' <summary>
    ''' Maps a template name to the matching flag. For example, "template_xml" returns
    ''' AllowXmlExport, and any unlisted name returns False.
    ''' </summary>
    Public Function IsExportAllowed(ViewName As String) As Boolean
        Select Case ViewName
            Case "template_csv"
                Return Me.AllowCsvExport
            Case "template_email"
                Return Me.AllowEmail
            Case "template_print"
                Return Me.AllowPrint
            Case "template_xml"
                Return Me.AllowXmlExport
            Case Else
                Return False
        End Select
    End Function

End Class

<Table("view_column")> _
Public Class ViewColumn

    Public Property Id As Integer
    <StringLength(50)> Public Property IdView As String
    <StringLength(50)> Public Property Header As String
    <StringLength(50)> Public Property Title As String
    Public Property Type As ViewColumnType

    Public Overridable Property View As View

    Public Overridable Property ViewColumnUser As ViewColumnUser

End Class

<Table("view_column_user")> _
Public Class ViewColumnUser
    Public Property Id As Integer
    Public Property Index As Byte
    Public Property Width As Short

    ''' <summary>
    ''' Id is both the primary key and the foreign key to ViewColumn, so each layout row belongs to
    ''' exactly one column.
    ''' </summary>
    <ForeignKey("Id")>
    Public Overridable Property ViewColumn As ViewColumn

End Class

<Table("view_filter")> _
Public Class ViewFilter
    Public Property Id As Integer
    <StringLength(50)> Public Property IdView As String
    <StringLength(50)> Public Property Title As String
    <StringLength(65536)> Public Property Content As String
    ''' <summary>
    ''' A Short, so sequence values are limited to the range -32768 to 32767.
    ''' </summary>
    Public Property Sequence As Short
End Class
