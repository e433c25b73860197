' Product parcel data: a title plus nested size and weight view models.
Namespace ViewModels.Product
Public Class ParcelViewModel
	Public Property Title As String
	Public Property Size As SizeViewModel
	Public Property Weight As WeightViewModel
End Class
End Namespace
