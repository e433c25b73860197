' Ways to change an Aukro item quantity: Absolute or Relative.
Namespace ViewModels.Shop.Aukro

    Public Enum ItemQuantityChangeType

        Absolute
        Relative

    End Enum

End Namespace
