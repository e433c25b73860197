' Temporary: stands in for InvoicePrintController in Controllers/Invoice/SelectInvoiceFromView.cs.vb
' (invoices, issue 14), which stays out of the build until the invoice print specifications exist.
' Prints nothing until then. Delete this file when the real one comes back.
Namespace Controllers.Invoice
    Friend Class InvoicePrintController
        Public Sub New(DB As Ralvaro.Platform.Database.Context)
        End Sub

        Public Sub Print(InvoiceList As IEnumerable(Of Ralvaro.Platform.Database.Invoice))
        End Sub
    End Class
End Namespace
