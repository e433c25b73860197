Imports Ralvaro.App.Desktop.Controls
Imports Ralvaro.App.Desktop.Controls.ViewParameters
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.App.Desktop.ViewModels.Shop.Aukro

Namespace Forms.Shop.Aukro.Offer
''' <summary>
''' The product configuration of an Aukro offer: one choice per parameter, in the parameter window.
''' OK writes each choice back to its view model.
''' </summary>
Friend Class ProductConfigurationForm
    Inherits ParameterForm
    Implements IForm(Of OfferProductConfigurationViewModel)

    Private _ViewModel As OfferProductConfigurationViewModel

    Public Sub New()
        Text = "Konfigurace zboží nabídky na Aukro.cz"
    End Sub

    Public Property ViewModel As OfferProductConfigurationViewModel Implements IForm(Of OfferProductConfigurationViewModel).ViewModel
        Get
            Return _ViewModel
        End Get
        Set(value As OfferProductConfigurationViewModel)
            _ViewModel = value
            Items = value.Select(Function(x) CType(New ComboBoxViewParameter(Of KeyValueViewModel(Of Integer, String))(x), IViewParameter)).ToList
        End Set
    End Property

End Class
End Namespace
