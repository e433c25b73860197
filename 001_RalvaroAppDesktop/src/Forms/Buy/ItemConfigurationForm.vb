Imports Ralvaro.App.Desktop.Controls

Namespace Forms.Buy
''' <summary>
''' The parameters of one configuration of a purchased item, in the parameter grid. OK saves the
''' editors into the view model's parameters.
''' </summary>
Friend Class ItemConfigurationForm
    Inherits ParameterForm
    Implements IForm(Of ViewModels.Trade.ItemConfigurationViewModel)

    Public Property ViewModel As ViewModels.Trade.ItemConfigurationViewModel Implements IForm(Of ViewModels.Trade.ItemConfigurationViewModel).ViewModel

    ''' <summary>
    ''' Each quantity parameter gets a quantity box.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Text = "Konfigurace položky nákupu"
        Me.Items = ViewModel.OfType(Of ViewModels.ViewParameter.TextBoxParameterViewModel(Of Short)) _
            .Select(Function(x) CType(New ViewParameters.QuantityTextBoxViewParameter(x), IViewParameter)).ToList()
    End Sub

End Class
End Namespace
