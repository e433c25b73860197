' Temporary: stands in for Controllers/Invoice/InvoicePdfHandler.vb (invoices, issue 14), which stays
' out of the build until the invoice PDF template specifications exist. Makes no PDF until then.
' Delete this file when the real one comes back.
Namespace Controllers.Invoice
Friend Class InvoicePdfHandler

    Public Sub New(DB As Ralvaro.Platform.Database.Context)
    End Sub

    Public Sub Execute(InvoiceList As IEnumerable(Of Ralvaro.Platform.Database.Invoice))
    End Sub

End Class
End Namespace
