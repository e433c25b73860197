' Holds a shop's title and its domain as two plain strings.
Namespace ViewModels.Integration
Public Class ShopViewModel
    Public Property Title As String
    Public Property Domain As String
End Class 'ShopViewModel
End Namespace
