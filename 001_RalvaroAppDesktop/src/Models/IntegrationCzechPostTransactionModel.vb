' Plain data holder pairing a transmission date with a Boolean end flag.
Namespace Models
    Friend Class IntegrationCzechPostTransactionModel
        Public Property TransmissionDate As Date
        Public Property TransmissionEnd As Boolean
    End Class
End Namespace
