' Template scope known by title; ToString returns Title for display.
Namespace ViewModels
    Public Class TemplateScopeViewModel
        Public Property Title As String

        Public Overrides Function ToString() As String
            Return Title
        End Function

    End Class
End Namespace
