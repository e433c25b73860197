' Temporary: stands in for Controllers/Form/ParcelFormController.vb (parcels, issue 15), which stays
' out of the build until ParcelForm exists. Parcels made from an order open no form and are not
' added until then. Delete this file when the real one comes back.
Namespace Controllers.Form
Friend Class ParcelFormController
    Implements WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Parcel)

    Public Sub New(DB As Ralvaro.Platform.Database.Context)
    End Sub

    Public Function ShowDialog(Model As Ralvaro.Platform.Database.Parcel) As DialogResult Implements WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Parcel).ShowDialog
        Return DialogResult.Cancel
    End Function

End Class
End Namespace
