' Temporary: stands in for Controllers/Form/ParcelFormController.vb (issue 15, parcels), so the parcel
' pieces the service cases use build: ParcelController, the parcel helpers, the parcel create/modify
' handlers and the distribution parcel lists. A parcel's card answers Cancel, so no parcel is created
' or changed until then. Delete this file when the real one comes back.
Namespace Controllers.Form
    Friend Class ParcelFormController
        Public Sub New(ByVal DB As Ralvaro.Platform.Database.Context)
        End Sub

        Public Function ShowDialog(ByVal Model As Ralvaro.Platform.Database.Parcel) As DialogResult
            Return DialogResult.Cancel
        End Function
    End Class
End Namespace
