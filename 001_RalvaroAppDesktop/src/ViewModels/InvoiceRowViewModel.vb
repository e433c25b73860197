' Flat display row for one invoice, with type and status already as text and price as a decimal.
Namespace ViewModels
Public Class InvoiceRowViewModel
    Public Property DateCreated As Date
    Public Property DateTaxed As Date
    Public Property Number As String
    Public Property Price As Decimal
    Public Property Status As String
    Public Property Type As String
End Class
End Namespace
