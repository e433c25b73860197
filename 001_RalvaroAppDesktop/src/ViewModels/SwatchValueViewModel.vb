' Pairs a swatch value's code with a title held as a LanguageViewModel.
Namespace ViewModels

    Public Class SwatchValueViewModel

        Public Property Code As String

        Public Property Title As LanguageViewModel

    End Class

End Namespace
