' Flat display row for one sale, with customer, item, delivery, payment and status as text beside
' its id, date and price.
Namespace ViewModels
Public Class SellRowViewModel
    Public Property Customer As String
    Public Property [Date] As Date
    Public Property Delivery As String
    Public Property Id As Integer
    Public Property Item As String
    Public Property Payment As String
    Public Property Price As Decimal
    Public Property Status As String
End Class
End Namespace
