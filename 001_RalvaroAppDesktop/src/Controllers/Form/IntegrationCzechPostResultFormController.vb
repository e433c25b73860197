Imports Ralvaro.App.Desktop.Forms.Integration
Imports Ralvaro.App.Desktop.ViewModels.Integration
Imports Ralvaro.Platform.Integration.CzechPost

Namespace Controllers.Form
''' <summary>
''' Shows the outcome of a Czech Post submission: per parcel its recipient, parcel code and the
''' Czech Post's note, from the report lines of the result (semicolon-separated, titles first).
''' </summary>
Friend Class IntegrationCzechPostResultFormController
    Inherits FormController(Of CzechPostParcelSendResult, CzechPostResultViewModel)

    Sub New(DB As Ralvaro.Platform.Database.Context)
        MyBase.New(DB)
    End Sub

    Protected Overrides Function CreateForm() As Forms.IForm(Of CzechPostResultViewModel)
        Return New IntegrationCzechPostResultForm
    End Function

    Protected Overrides Function GetViewModel(Model As CzechPostParcelSendResult) As CzechPostResultViewModel
        Dim Lines = Model.Message.Split({ControlChars.CrLf}, StringSplitOptions.None).Select(Function(x) x.Split(";"c)).ToList()
        Return New CzechPostResultViewModel With {
            .Success = Model.Status = CzechPostParcelSendResult.StatusType.Success,
            .Columns = Lines.First(),
            .Rows = Lines.Skip(1).ToList()
        }
    End Function

End Class
End Namespace
