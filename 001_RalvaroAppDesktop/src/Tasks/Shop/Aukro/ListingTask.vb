Imports Ralvaro.Platform.Database
Imports Ralvaro.Platform.Integration.Aukro
Imports Ralvaro.Platform.Integration.Aukro.cz.aukro.webapi

Namespace Tasks.Shop.Aukro
''' <summary>
''' Lists one offer on Aukro.cz from the product window: logs in with the offer's account, lists the
''' offer (at ListingDate, or now when Nothing) and saves the item it made, as the item exists on
''' Aukro.cz from then on.
''' </summary>
Friend Class ListingTask
    Inherits Task.Task

    Private ReadOnly Offer As IntegrationAukroOffer
    Private ReadOnly DB As Context
    Private ReadOnly ListingDate As Date?

    Public Sub New(Offer As IntegrationAukroOffer, DB As Context, ListingDate As Date?)
        Me.Offer = Offer
        Me.DB = DB
        Me.ListingDate = ListingDate
    End Sub

    Public Overrides ReadOnly Property Name As String
        Get
            Return "Vystavení nabídky na Aukro.cz"
        End Get
    End Property

    Public Overrides Sub Run()
        ChangeProgressStyle(Task.ProgressStyle.MARQUEE)
        ChangeMessage("Vystavení nabídky na Aukro.cz...")
        Using Service As New serviceService()
            Dim SessionKey As String = AukroHelper.Login(Offer.Account, Service)
            Dim ListingHandler As New AukroOfferListingHandler(Service, DB)
            ListingHandler.Execute(SessionKey, Offer, ListingDate)
        End Using
        DB.SaveChanges()
    End Sub

End Class
End Namespace
