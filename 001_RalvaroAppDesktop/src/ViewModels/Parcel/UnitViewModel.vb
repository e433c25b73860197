' Parcel unit data that keeps size and weight as nested SizeViewModel and WeightViewModel objects
' rather than strings.
Namespace ViewModels.Parcel
Public Class UnitViewModel

  Public Property Code As String
  Public Property ProductParcelTitle As String
  Public Property ProductTitle As String
  Public Property Size As SizeViewModel
  Public Property Weight As WeightViewModel

End Class
End Namespace
