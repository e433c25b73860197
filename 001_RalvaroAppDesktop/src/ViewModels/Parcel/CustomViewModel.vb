' Holds Fragile and Voluminous flags, each with its own Enabled flag that is set separately from
' the value.
Namespace ViewModels.Parcel
Public Class CustomViewModel

  Public Property Fragile As Boolean
  Public Property FragileEnabled As Boolean

  Public Property Voluminous As Boolean
  Public Property VoluminousEnabled As Boolean

End Class
End Namespace
