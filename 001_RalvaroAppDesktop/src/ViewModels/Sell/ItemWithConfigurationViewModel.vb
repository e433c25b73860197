' Item data for configured items: title, price, date, a quantity used without configuration, and
' configuration rows with one of them selected.
Namespace ViewModels.Sell
Class ItemWithConfigurationViewModel

  Public Property Title As String

  Public Property Price As PriceViewModel

  Public Property [Date] As Date

  'not using configuraion/parameter

  Public Property QuantityWithoutConfiguration As Short

  Public Property ProductEnabled As Boolean
  Public Property SellEnabled As Boolean
  Public Property ShopAukroEnabled As Boolean

  Public Property SelectedConfiguration As ItemConfigurationRowViewModel
  ''' <summary>
  ''' BindingList raises ListChanged when rows are added or removed, so bound lists stay current.
  ''' </summary>
  Public Property Configuration As ComponentModel.BindingList(Of ItemConfigurationRowViewModel)

End Class
End Namespace
