' Drives the product configuration form for an Aukro offer on top of the generic FormController
' base. It supplies ProductConfigurationForm as the window, and it keeps the window's location,
' size and state in application settings so the placement can be restored.
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.App.Desktop.Forms.Shop.Aukro.Offer
Imports Ralvaro.App.Desktop.ViewModels.Shop.Aukro
Imports Ralvaro.Platform.Database

Namespace Controllers.Form

  Friend Class ShopAukroOfferProductConfigurationFormController : Inherits FormController(Of IntegrationAukroOffer, OfferProductConfigurationViewModel)

#Region "Form props"

    ''' <summary>
    ''' All three placement properties read and write the OrderParameterForm settings entries. Any
    ''' other form that uses those entries shares the same saved location, size and window state.
    ''' </summary>
    Protected Overrides Property FormLocation As Point
      Get
        Return My.Settings.OrderParameterFormLocation
      End Get
      Set(value As Point)
        My.Settings.OrderParameterFormLocation = value
      End Set
    End Property

    Protected Overrides Property FormSize As Size
      Get
        Return My.Settings.OrderParameterFormSize
      End Get
      Set(value As Size)
        My.Settings.OrderParameterFormSize = value
      End Set
    End Property

    Protected Overrides Property FormWindowState As FormWindowState
      Get
        Return My.Settings.OrderParameterFormState
      End Get
      Set(value As FormWindowState)
        My.Settings.OrderParameterFormState = value
      End Set
    End Property

#End Region

    Public Sub New(ByVal DB As Ralvaro.Platform.Database.Context)
      MyBase.New(DB)
    End Sub

    ''' <summary>
    ''' A new form instance is returned on every call, so no form state is kept between uses.
    ''' </summary>
    Protected Overrides Function CreateForm() As IForm(Of OfferProductConfigurationViewModel)
      Return New ProductConfigurationForm
    End Function

    Protected Overrides Function GetViewModel(Model As IntegrationAukroOffer) As OfferProductConfigurationViewModel
      Return New OfferProductConfigurationViewModel
    End Function

    Protected Overrides Sub SaveViewModel(ViewModel As OfferProductConfigurationViewModel, Model As IntegrationAukroOffer)

    End Sub

  End Class
End Namespace
