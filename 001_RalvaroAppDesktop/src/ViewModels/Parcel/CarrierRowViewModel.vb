' Plain row data for a carrier list: a numeric Id and a display Title.
Namespace ViewModels.Parcel
Public Class CarrierRowViewModel

  Public Property Id As Integer

  Public Property Title As String

End Class
End Namespace
