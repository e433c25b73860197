' Editable data for a single item: title, date, price with VAT and a Short quantity, followed by
' separate Enabled flags for parameter, product, quantity, sell, Aukro shop and title.
Namespace ViewModels.Sell
Class ItemViewModel

  Property Title As String

  Property [Date] As Date

  Property Price As PriceViewModel

  Property Quantity As Short

  Property ParameterEnabled As Boolean
  Property ProductEnabled As Boolean
  Property QuantityEnabled As Boolean
  Property SellEnabled As Boolean
  Property ShopAukroEnabled As Boolean
  Property TitleEnabled As Boolean

End Class
End Namespace
