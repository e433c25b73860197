' Holds two product mapping lists, one for Aukro items and one for shop products, each created
' empty by the constructor so that callers can add to them directly.
Namespace ViewModels.Shop.Import
Public Class DetailViewModel

    Public Property IntegrationAukroItem As IList(Of Summary.ProductMappingViewModel)
    Public Property IntegrationShopProduct As IList(Of Summary.ProductMappingViewModel)

    Public Sub New()
        Me.IntegrationAukroItem = New List(Of Summary.ProductMappingViewModel)
        Me.IntegrationShopProduct = New List(Of Summary.ProductMappingViewModel)
    End Sub 'New

End Class

End Namespace
