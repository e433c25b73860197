' Aukro offer property panel contract in which every setting is a write-only property paired with
' a matching change event. A controller therefore pushes values in and learns of changes only by
' handling those events. The settings cover automatic and iterative listing, quantity and
' iteration type, a stock-quantity flag, and the price and buy-now price, each with its own
' override flag.
Imports Ralvaro.Platform.Database

Namespace Forms.Shop.Aukro.Offer

    Friend Interface IIntegrationAukroOfferPropertyComponent

        WriteOnly Property AutomaticListingChecked As Boolean
        WriteOnly Property IterativeListingChecked As Boolean
        WriteOnly Property Quantity As Integer
        WriteOnly Property IterationType As IntegrationAukroOfferIterationType
        WriteOnly Property StockQuantityChecked As Boolean
        WriteOnly Property Price As Decimal
        WriteOnly Property PriceOverride As Boolean
        WriteOnly Property BuyNowPrice As Decimal
        WriteOnly Property BuyNowPriceOverride As Boolean

        Event AutomaticListingChanged(ByVal Value As Boolean)
        Event IterativeListingChanged(ByVal Value As Boolean)
        Event QuantityChanged(ByVal Value As Integer)
        Event IterationTypeChanged(ByVal Value As IntegrationAukroOfferIterationType)
        Event StockQuantityChanged(ByVal Value As Boolean)
        Event PriceChanged(ByVal Value As Decimal)
        Event PriceOverrideChanged(ByVal value As Boolean)
        Event BuyNowPriceChanged(ByVal Value As Decimal)
        Event BuyNowPriceOverrideChanged(ByVal Value As Boolean)

    End Interface

End Namespace
