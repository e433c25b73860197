Namespace ViewModels
''' <summary>
''' One row of the invoice form's item grid (view "invoice_item": Title, Quantity, Price).
''' </summary>
Public Class InvoiceItemRowViewModel
    Public Property Sequence As Integer
    Public Property Title As String
    Public Property Quantity As Short
    Public Property Price As Decimal
End Class
End Namespace
