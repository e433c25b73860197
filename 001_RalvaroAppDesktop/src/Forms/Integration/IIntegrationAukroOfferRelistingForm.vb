' Aukro offer relisting form with the same date and interval pattern as the listing form, plus
' events for toggling auction and buy-now listing. Values go in write-only and come back only
' through events.
Namespace Forms.Integration

    Friend Interface IIntegrationAukroOfferRelistingForm

        Event AuctionListingChanged(ByVal Value As Boolean)
        Event BuyNowListingChanged(ByVal Value As Boolean)

        WriteOnly Property ListingDate As DateTime?
        Event ListingDateChanged(ByVal Value As DateTime?)
        WriteOnly Property TimeIntervalEnabled As Boolean
        WriteOnly Property TimeInterval As TimeSpan?
        Event TimeIntervalChanged(ByVal Value As TimeSpan?)

    End Interface

End Namespace
