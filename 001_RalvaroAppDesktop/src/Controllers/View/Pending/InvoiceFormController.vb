' Temporary: stands in for Controllers/Form/InvoiceFormController.vb (invoices, issue 14), which stays
' out of the build until InvoiceForm compiles. Invoices made from an order are listed and saved, but
' open no form until then. Delete this file when the real one comes back.
Namespace Controllers.Form
Friend Class InvoiceFormController
    Implements WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Invoice)

    Public Sub New(DB As Ralvaro.Platform.Database.Context)
    End Sub

    Public Function ShowDialog(Model As Ralvaro.Platform.Database.Invoice) As DialogResult Implements WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Invoice).ShowDialog
        Return DialogResult.Cancel
    End Function

End Class
End Namespace
