' Base template entity for the "template" table, with a title, an output title and text content
' linked to a View. TemplateCsv and TemplateEmail extend it with format-specific fields.
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

<TableAttribute("template")>
Public Class Template
    Public Property Id As Integer

    <StringLength(50)>
    Public Property Scope As String = Nothing

    <StringLength(100)>
    Public Property Title As String = String.Empty

    <StringLength(255)>
    Public Property OutputTitle As String = String.Empty

    <Column(TypeName:="text"), StringLength(65535)>
    Public Property Content As String = String.Empty

    Public Property Type As String
    Public Property CultureInfo As String
    Public Property HasDateRange As Boolean

    Public Overridable Property View As View

End Class
