' Shows a configuration dialog for a purchase item's configuration, whose view model is a list of
' parameter entries; only the quantity entry is built here. Window location, size and state are
' read from and written to the application settings under the order-parameter keys, so the dialog
' reopens where the user left it.
Namespace Controllers.Form.Buy
Friend Class ItemConfigurationFormController
    Inherits FormController(Of Ralvaro.Platform.Database.BuyItemConfiguration, ViewModels.Trade.ItemConfigurationViewModel)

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

    Public Sub New(DB As Ralvaro.Platform.Database.Context)
        MyBase.New(DB)
    End Sub

    Protected Overrides Function CreateForm() As Forms.IForm(Of ViewModels.Trade.ItemConfigurationViewModel)
        Return New App.Desktop.Forms.Buy.ItemConfigurationForm
    End Function

    ''' <summary>
    ''' The view model starts empty and gains one text-box parameter per editable field; the model's
    ''' Short quantity is the only one added.
    ''' </summary>
    Protected Overrides Function GetViewModel(Model As Ralvaro.Platform.Database.BuyItemConfiguration) As ViewModels.Trade.ItemConfigurationViewModel
        Dim NewViewModel As New ViewModels.Trade.ItemConfigurationViewModel
        NewViewModel.Add(GetQuantityViewModel(Model.Quantity))
        Return NewViewModel
    End Function

    Protected Overrides Sub SaveViewModel(ViewModel As ViewModels.Trade.ItemConfigurationViewModel, Model As Ralvaro.Platform.Database.BuyItemConfiguration)

    End Sub


    ''' <summary>
    ''' Wraps a Short value as a text-box parameter with a fixed display name, so the form can edit
    ''' it through the generic parameter control.
    ''' </summary>
    Private Function GetQuantityViewModel(Value As Short) As ViewModels.ViewParameter.TextBoxParameterViewModel(Of Short)
        Return New ViewModels.ViewParameter.TextBoxParameterViewModel(Of Short) With {
            .Name = "Množství",
            .Value = Value
        }
    End Function
End Class
End Namespace
