' Bundles integer stock and ongoing buy counts with a sequence of ongoing sell-item quantity
' views.
Imports Ralvaro.Model.Views

Namespace Models
    Friend Class ProductQuantityModel
        Public Property QuantityStock As Integer
        Public Property QuantityBuyOngoing As Integer
        Public Property QuantitySellOngoing As IEnumerable(Of ProductSellItemQuantityOngoing)
    End Class
End Namespace
