' Temporary: stands in for the bank payment form controller (invoices and payments, issue 14),
' which does not exist yet. Payments made from an order open no form and are not added until then.
' Delete this file when the real one comes in.
Namespace Controllers.Form
Friend Class BankPaymentFormController
    Implements WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Payment)

    Public Sub New(DB As Ralvaro.Platform.Database.Context)
    End Sub

    Public Function ShowDialog(Model As Ralvaro.Platform.Database.Payment) As DialogResult Implements WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Payment).ShowDialog
        Return DialogResult.Cancel
    End Function

End Class
End Namespace
