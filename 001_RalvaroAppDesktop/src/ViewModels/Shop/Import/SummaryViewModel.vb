' Summarizes an import as string keys with integer values, created empty, plus flags for an error
' and for whether detail is allowed.
Namespace ViewModels.Shop.Import
Public Class SummaryViewModel
    Public Property AllowDetail As Boolean
    Public Property Item As IDictionary(Of String, Integer)

    Public Property HasError As Boolean

    Public Sub New()
        Me.Item = New Dictionary(Of String, Integer)
    End Sub 'New

End Class
End Namespace
