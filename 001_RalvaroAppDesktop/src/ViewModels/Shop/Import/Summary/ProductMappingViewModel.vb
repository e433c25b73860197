' Describes one mapping row: an action, a title, the chosen product's title and an untyped model.
Namespace ViewModels.Shop.Import.Summary
Public Class ProductMappingViewModel
    Public Property Action As String
    Public Property Title As String
    Public Property SelectedProductTitle As String
    Public Property Model As Object

End Class
End Namespace
