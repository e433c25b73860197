' Describes a sell status: a title, a display Color, flags for its stage and the actions it
' allows, the SellStatus to use after payment, and a list of SellStatus values.
Imports Ralvaro.Platform.Database
Namespace ViewModels.Sell
Public Class StatusViewModel

  Public Property Title As String

  Public Property Confirmed As Boolean

  Public Property Final As Boolean

  Public Property OutOfStock As Boolean

  Public Property ReadyToSend As Boolean

  Public Property Sent As Boolean

  Public Property AllowImport As Boolean

  Public Property AllowPayment As Boolean

  Public Property Color As Color

  Public Property OrderStatusAfterPay As SellStatus
  Public Property OrderStates As IList(Of SellStatus)

End Class
End Namespace
