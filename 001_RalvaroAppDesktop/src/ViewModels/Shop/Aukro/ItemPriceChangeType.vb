' Ways to change an Aukro item price: Absolute, Relative or Percentual.
Namespace ViewModels.Shop.Aukro

    Public Enum ItemPriceChangeType

        Absolute
        Relative
        Percentual

    End Enum

End Namespace
