' Two decimal amounts, a subtotal and a discount, held side by side.
Namespace ViewModels.Sell
Class DiscountItemViewModel

  Public Property SubTotal As Decimal

  Public Property Discount As Decimal

End Class
End Namespace
