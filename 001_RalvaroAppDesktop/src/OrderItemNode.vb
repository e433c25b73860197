''' <summary>
''' One order line holding a title, quantity and price.
''' </summary>
Friend Class OrderItemNode
    Public Property Title As String
    Public Property Quantity As Integer
    Public Property Price As Decimal
End Class
