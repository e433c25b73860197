' One item configuration row: code, numeric Id, integer Quantity and a parameter string.
Namespace ViewModels.Sell
Public Class ItemConfigurationRowViewModel

  Public Property Code As String
  Public Property Id As Integer
  Public Property Quantity As Integer
  Public Property Parameter As String

End Class
End Namespace
