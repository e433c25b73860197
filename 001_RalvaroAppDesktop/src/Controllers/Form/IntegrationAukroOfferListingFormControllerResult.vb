' Holds the listing date and time interval chosen in the listing dialog; either may be Nothing if
' the form never reported it.
Namespace Controllers.Form

    Class IntegrationAukroOfferListingFormControllerResult

        Public ReadOnly Property ListingDate As Date?
        Public ReadOnly Property TimeInterval As TimeSpan?

        Public Sub New(ListingDate As Date?, TimeInterval As TimeSpan?)
            _ListingDate = ListingDate
            _TimeInterval = TimeInterval
        End Sub

    End Class

End Namespace
