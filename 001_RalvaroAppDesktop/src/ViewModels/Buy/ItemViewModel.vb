' Plain data for a single purchase item: title, code, price, date, quantity and flags that enable
' parts of the form.
Namespace ViewModels.Buy
Class ItemViewModel
    Public Property Title As String
    Public Property Code As String
    Public Property Price As Decimal
    Public Property [Date] As Date
    Public Property Quantity As Integer
    Public Property BuyEnabled As Boolean
    Public Property ParameterEnabled As Boolean
    Public Property ProductEnabled As Boolean
End Class
End Namespace
