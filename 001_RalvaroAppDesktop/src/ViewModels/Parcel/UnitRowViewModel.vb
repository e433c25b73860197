' Flat row of parcel unit data in which every field, even Size and Weight, is plain text, unlike
' UnitViewModel's typed size and weight.
Namespace ViewModels.Parcel
Public Class UnitRowViewModel

  Public Property Code As String
  Public Property ProductParcelTitle As String
  Public Property Type As String
  Public Property Services As String
  Public Property Size As String
  Public Property Weight As String

End Class
End Namespace
