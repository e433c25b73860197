' Wraps one string for a combo box, which displays the ToString result.
Namespace ViewModels
    Public Class ComboBoxItemViewModel
        Implements IViewModel
        Public Property Value As String

        Public Overrides Function ToString() As String
            Return Value
        End Function

    End Class
End Namespace
