' Minimal row of a numeric Id and a Title, the same shape as CarrierRowViewModel.
Namespace ViewModels.Sell
Public Class ItemUnitRowViewModel

  Public Property Id As Integer

  Public Property Title As String

End Class
End Namespace
