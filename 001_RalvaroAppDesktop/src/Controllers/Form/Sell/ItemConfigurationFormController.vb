' Shows the item configuration form for a sell item configuration, filled with one editable
' parameter for its quantity. The view model is a collection of parameter view models, which the
' shared form renders as inputs.
Namespace Controllers.Form.Sell
Friend Class ItemConfigurationFormController
    Inherits FormController(Of Ralvaro.Platform.Database.SellItemConfiguration, ViewModels.Trade.ItemConfigurationViewModel)

    Public Sub New(DB As Ralvaro.Platform.Database.Context)
        MyBase.New(DB)
    End Sub

    Protected Overrides Function CreateForm() As Forms.IForm(Of ViewModels.Trade.ItemConfigurationViewModel)
        Return New Forms.Sell.ItemConfigurationForm
    End Function

    Protected Overrides Function GetViewModel(Model As Ralvaro.Platform.Database.SellItemConfiguration) As ViewModels.Trade.ItemConfigurationViewModel

        ' A collection initializer adds the quantity parameter as the only entry. Any further
        ' parameter would be added to this list.
        Return New ViewModels.Trade.ItemConfigurationViewModel From {
        GetQuantityViewModel(Model.Quantity)
        }
    End Function

    Private Function GetQuantityViewModel(Value As Short) As ViewModels.ViewParameter.TextBoxParameterViewModel(Of Short)

        ' The label is the user-facing caption, and the value is the configuration's current Short
        ' quantity.
        Return New ViewModels.ViewParameter.TextBoxParameterViewModel(Of Short) With {.Name = "Množství", .Value = Value}

    End Function

    Protected Overrides Sub SaveViewModel(ViewModel As ViewModels.Trade.ItemConfigurationViewModel, Model As Ralvaro.Platform.Database.SellItemConfiguration)

    End Sub
End Class
End Namespace
