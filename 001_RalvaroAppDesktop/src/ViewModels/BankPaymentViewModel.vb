' Extends the base payment's amount and date with the receiving and sending accounts, sender
' details, a message and a tax-invoice switch.
Namespace ViewModels
Friend Class BankPaymentViewModel
    Inherits PaymentViewModel

    Property BankAccount As BankAccountViewModel
    Property SenderAccount As BankAccountViewModel
    Property SenderName As String
    Property Variab As String
    Property Message As String
    Property Remuneration As IViewModel
    Property TaxInvoiceEnabled As Boolean
End Class
End Namespace
