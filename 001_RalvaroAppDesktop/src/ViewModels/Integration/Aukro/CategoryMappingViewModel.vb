' Pairs a local category path with the matching integration category path.
Namespace ViewModels.Integration.Aukro
Public Class CategoryMappingViewModel
    Public Property CategoryPath As String
    Public Property IntegrationCategoryPath As String
End Class
End Namespace
