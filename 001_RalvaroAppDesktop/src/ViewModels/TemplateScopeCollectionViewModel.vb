' Holds the template scopes available for choosing, as an enumerable.
Namespace ViewModels
    Public Class TemplateScopeCollectionViewModel

        Public Property ScopeCollection As IEnumerable(Of TemplateScopeViewModel)

    End Class
End Namespace
