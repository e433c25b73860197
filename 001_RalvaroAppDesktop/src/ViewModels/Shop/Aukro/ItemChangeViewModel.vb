' Describes a requested change to an item: an optional price and an optional quantity, each paired
' with its change type.
Namespace ViewModels.Shop.Aukro
Public Class ItemChangeViewModel
    Public Property Price As Nullable(Of Decimal)
    Public Property PriceType As ItemPriceChangeType
    Public Property Quantity As Nullable(Of Integer)
    Public Property QuantityType As ItemQuantityChangeType
End Class 'ItemChangeViewModel
End Namespace
