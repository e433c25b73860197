' Email template subtype with a subject, an HTML flag, a sequence and an optional attachment
' template identifier. It is stored in template_email.
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema


<TableAttribute("template_email")>
Public Class TemplateEmail
    Inherits Template

    <StringLength(255)>
    Public Property Subject As String = String.Empty

    Public Property HTML As Boolean
    Public Property Sequence As Integer

    Public Property AttachmentTemplate As Integer?

End Class
