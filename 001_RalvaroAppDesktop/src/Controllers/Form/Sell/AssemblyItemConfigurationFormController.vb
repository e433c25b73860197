' Opens the shared item configuration form for a sell item that has an assembly. The view model it
' supplies starts empty. Saving reads Model.Assembly.AssemblyProduct, so the item's Assembly must
' be set or the save throws.
Namespace Controllers.Form.Sell
Friend Class AssemblyItemConfigurationFormController
    Inherits FormController(Of Ralvaro.Platform.Database.SellItem, ViewModels.Trade.ItemConfigurationViewModel)

    Public Sub New(DB As Ralvaro.Platform.Database.Context)
        MyBase.New(DB)
    End Sub

    Protected Overrides Function CreateForm() As Forms.IForm(Of ViewModels.Trade.ItemConfigurationViewModel)
        Return New Forms.Sell.ItemConfigurationForm
    End Function

    Protected Overrides Function GetViewModel(Model As Ralvaro.Platform.Database.SellItem) As ViewModels.Trade.ItemConfigurationViewModel

        Return New ViewModels.Trade.ItemConfigurationViewModel

    End Function

    Protected Overrides Sub SaveViewModel(ViewModel As ViewModels.Trade.ItemConfigurationViewModel, Model As Ralvaro.Platform.Database.SellItem)
        For Each AssemblyProduct In Model.Assembly.AssemblyProduct

        Next
    End Sub
End Class
End Namespace
