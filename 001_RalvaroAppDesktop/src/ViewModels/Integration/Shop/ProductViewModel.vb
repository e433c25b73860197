' Pairs a product title with an integer quantity.
Namespace ViewModels.Integration.Shop
Public Class ProductViewModel
    Public Property Title As String
    Public Property Quantity As Integer
End Class 'ProductViewModel
End Namespace
