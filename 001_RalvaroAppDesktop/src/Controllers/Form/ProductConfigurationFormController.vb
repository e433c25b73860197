' Opens a ConfigurationForm for one product configuration and answers the form's HistoryRequest
' event by showing the history dialog for that same configuration. A new form is wired up in
' CreateForm each time one is built.
Imports Ralvaro.Platform.Database
Imports Ralvaro.App.Desktop.Forms.Product
Imports Ralvaro.App.Desktop.ViewModels.Product

Namespace Controllers.Form
    Friend Class ProductConfigurationFormController
        Inherits FormController(Of ProductConfiguration, ConfigurationViewModel)

        Private ReadOnly HistoryController As Collection.Interim.Product.ConfigurationHistoryFormController

        '=============================================================================='
        Public Sub New(DB As Context)
            MyBase.New(DB)

            ' A single history controller is kept per form controller, and it shares the same
            ' database context.
            HistoryController = New Collection.Interim.Product.ConfigurationHistoryFormController(DB)
        End Sub

        '=============================================================================='
        Private Sub Form_HistoryRequest()
            ' Passes the configuration this controller currently holds, so the history matches the
            ' open form.
            HistoryController.ShowDialog(Model)
        End Sub

        '=============================================================================='
        Protected Overrides Function CreateForm() As Forms.IForm(Of ConfigurationViewModel)
            Dim Form = New ConfigurationForm

            ' The form only raises the event, and this handler is what actually opens the history
            ' dialog.
            AddHandler Form.HistoryRequest, AddressOf Form_HistoryRequest

            Return Form
        End Function

        '=============================================================================='
        Protected Overrides Function GetViewModel(Model As ProductConfiguration) As ConfigurationViewModel
            Return Nothing
        End Function
    End Class
End Namespace
