' Pairs an Aukro price change model with a quantity change model.
Imports Ralvaro.Platform.Integration.Aukro

Namespace Models.Shop.Aukro
    Friend Class ItemChangeModel
        Public Property PriceChange As AukroItemPriceChangeModel
        Public Property QuantityChange As AukroItemQuantityChangeModel
    End Class
End Namespace
