' Flat display row for one payment: amount, date, id and the account, sender and source names.
Namespace ViewModels
Public Class PaymentRowViewModel
    Public Property AccountName As String
    Public Property Amount As Decimal
    Public Property [Date] As Date
    Public Property Id As Integer
    Public Property SenderName As String
    Public Property SourceName As String
End Class
End Namespace
