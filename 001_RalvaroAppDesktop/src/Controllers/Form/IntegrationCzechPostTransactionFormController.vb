Imports Ralvaro.App.Desktop.Forms.Integration
Imports Ralvaro.App.Desktop.Models
Imports Ralvaro.App.Desktop.ViewModels.Integration
Imports Ralvaro.Platform.Database

Namespace Controllers.Form
''' <summary>
''' Keeps an IntegrationCzechPostTransactionModel in sync with its form. The form raises change
''' events, and the handlers write each value directly into the model, so the model already holds
''' the latest values when the dialog closes.
''' </summary>
Friend Class IntegrationCzechPostTransactionFormController
    Inherits FormController(Of IntegrationCzechPostTransactionModel, CzechPostTransactionViewModel)

    Sub New(DB As Ralvaro.Platform.Database.Context)
        MyBase.New(DB)
    End Sub

    Protected Overrides Function CreateForm() As Forms.IForm(Of CzechPostTransactionViewModel)
        Dim Form = New IntegrationCzechPostTransactionForm


        AddHandler Form.TransmissionDateChanged, AddressOf Form_TransmissionDateChanged
        AddHandler Form.TransmissionEndChanged, AddressOf Form_TransmissionEndChanged


        Return Form
    End Function

    ''' <summary>
    ''' The view model only seeds the form's initial transmission date and end flag. Later edits
    ''' come back through the events, not through the view model.
    ''' </summary>
    Protected Overrides Function GetViewModel(Model As IntegrationCzechPostTransactionModel) As CzechPostTransactionViewModel
        Return New CzechPostTransactionViewModel With
            {
            .TransmissionDate = Model.TransmissionDate,
            .TransmissionEnd = Model.TransmissionEnd
        }
    End Function

    Private Sub Form_TransmissionDateChanged(Value As DateTime)
        Model.TransmissionDate = Value
    End Sub

    Private Sub Form_TransmissionEndChanged(Value As Boolean)
        Model.TransmissionEnd = Value
    End Sub

End Class
End Namespace
