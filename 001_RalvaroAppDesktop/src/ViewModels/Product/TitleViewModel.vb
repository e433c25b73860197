' Pairs a text value with the language it is written in.
Imports Ralvaro.Model

Namespace ViewModels.Product
Public Class TitleViewModel
    Public Property Language As LanguageType

    Public Property Value As String
End Class
End Namespace
