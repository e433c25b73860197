' Holds the time of a transmission and a flag for whether it ended.
Namespace ViewModels.Integration
Friend Class CzechPostTransactionViewModel
    Public Property TransmissionDate As DateTime
    Public Property TransmissionEnd As Boolean

End Class 'CzechPostTransactionViewModel
End Namespace
