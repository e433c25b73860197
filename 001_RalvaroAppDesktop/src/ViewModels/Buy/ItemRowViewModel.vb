' Flat row data for a purchase item grid. It holds the product's identity, its price and date, its
' place, and quantities in stock and in ongoing purchases. It has no logic.
Namespace ViewModels.Buy
Public Class ItemRowViewModel
    Public Property Code As String
    Public Property [Date] As Date
    Public Property DisplayQuantity As Integer
    Public Property EAN As String
    Public Property Id As Integer
    Public Property ParameterString As String
    Public Property Place As String
    Public Property Price As Decimal
    Public Property ProductQuantityBuyOngoing As Integer
    Public Property ProductQUantityStock As Integer
    Public Property ProductModel As String
    Public Property Sequence As Integer
    Public Property SKU As String
    Public Property Title As String
End Class
End Namespace
