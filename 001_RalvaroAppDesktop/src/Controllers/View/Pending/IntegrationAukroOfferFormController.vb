' Temporary: stands in for Controllers/Form/IntegrationAukroOfferFormController.vb (issue 17: its form,
' IntegrationAukroOfferForm, is missing), so the product window builds. Creating or editing an Aukro
' offer from the product window does nothing until then. Delete this file when the real one comes back.
Namespace Controllers.Form
    Friend Class IntegrationAukroOfferFormController
        Implements IDisposable

        Public Sub New(ByVal DB As Ralvaro.Platform.Database.Context)
        End Sub

        Public Function ShowDialog(ByVal Model As Ralvaro.Platform.Database.IntegrationAukroOffer) As DialogResult
            Return DialogResult.Cancel
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
