' Plain data holders for product quantities. ProductViewModel carries a title, a decimal quantity
' and a decimal-enabled flag. ProductRowViewModel swaps the flag for a product id.
Namespace ViewModels.Assembly
    Public Class ProductViewModel
        Public Property Title As String
        Public Property Quantity As Decimal
        Public Property DecimalEnabled As Boolean
    End Class

    Public Class ProductRowViewModel
        Public Property IdProduct As Integer
        Public Property Title As String
        Public Property Quantity As Decimal
    End Class
End Namespace
