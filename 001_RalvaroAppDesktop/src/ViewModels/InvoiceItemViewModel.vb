' One invoice line: a title, a price and a quantity that defaults to one.
Namespace ViewModels
Friend Class InvoiceItemViewModel

    Public Property Title As String

    Public Property Price As PriceViewModel

    Public Property Quantity As Short = 1
End Class
End Namespace
