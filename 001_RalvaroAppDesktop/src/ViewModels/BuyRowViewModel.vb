' Flat row describing one purchase: date, ids, item, seller, status, price and whole-number
' quantity.
Namespace ViewModels
    Public Class BuyRowViewModel
        ''' <summary>
        ''' Brackets let the reserved word Date serve as the property name.
        ''' </summary>
        Public Property [Date] As Date
        Public Property Id As Integer
        Public Property Identifier As String
        Public Property Item As String
        Public Property Price As Decimal
        Public Property Quantity As Integer
        Public Property Seller As String
        Public Property Status As String
    End Class
End Namespace
