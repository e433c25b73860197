' Template row with a title and a scope; ToString returns Title, so lists show it.
Namespace ViewModels
    Public Class MailTemplateRowViewModel
        Public Property Title As String
        Public Property Scope As TemplateScopeViewModel

        Public Overrides Function ToString() As String
            Return Title
        End Function

    End Class
End Namespace
