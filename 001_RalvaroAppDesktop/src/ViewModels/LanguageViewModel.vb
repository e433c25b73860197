' Maps each language to a text value, with one language marked as the default.
Imports Ralvaro.Model

Namespace ViewModels
Public Class LanguageViewModel
    Property DefaultLanguage As LanguageType
    Property Values As IDictionary(Of LanguageType, String)
End Class
End Namespace
