' Aukro offer listing form contract: an optional listing date and time interval are set write-only
' and come back through change events. The interval can be enabled separately.
Namespace Forms.Integration

    Friend Interface IIntegrationAukroOfferListingForm

        WriteOnly Property ListingDate As DateTime?
        Event ListingDateChanged(ByVal Value As DateTime?)
        WriteOnly Property TimeIntervalEnabled As Boolean
        WriteOnly Property TimeInterval As TimeSpan?
        Event TimeIntervalChanged(ByVal Value As TimeSpan?)

    End Interface

End Namespace
