Imports Ralvaro.Platform.Database
Imports Ralvaro.Platform.Integration.Aukro

Namespace Tasks.Shop.Aukro
''' <summary>
''' Lists one offer on Aukro.cz under its account, as the offer list's listing does for each offer,
''' and saves the context afterwards.
''' </summary>
Friend Class ListingTask
    Inherits Task.Form.FormTask

    Private ReadOnly Offer As IntegrationAukroOffer
    Private ReadOnly DB As Context
    Private ReadOnly ListingDate As Date?

    Public Overrides ReadOnly Property Name() As String
        Get
            Return "Vystavení nabídky na Aukro.cz"
        End Get
    End Property

    Public Sub New(ByVal Offer As IntegrationAukroOffer, ByVal DB As Context, ByVal ListingDate As Date?)
        Me.Offer = Offer
        Me.DB = DB
        Me.ListingDate = ListingDate
    End Sub

    Public Overrides Sub Run()
        ChangeProgressStyle(Task.ProgressStyle.MARQUEE)
        ChangeMessage("Vystavování nabídky...")
        Using AukroClient As New Ralvaro.Platform.Integration.Aukro.cz.aukro.webapi.serviceService()
            Dim SessionKey As String = AukroHelper.Login(Offer.Account, AukroClient)
            Call New AukroOfferListingHandler(AukroClient, DB).Execute(SessionKey, Offer, ListingDate)
        End Using
        DB.SaveChanges()
    End Sub

End Class
End Namespace
