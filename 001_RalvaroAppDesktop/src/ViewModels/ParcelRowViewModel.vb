' A flat parcel row holding recipient name, address, contact, money amounts, payment details,
' barcode and status, with no logic.
Namespace ViewModels
Public Class ParcelRowViewModel
    Public Property Account As String
    Public Property Bank As String
    Public Property Barcode As String
    Public Property Cash As Decimal
    Public Property City As String
    Public Property Company As String
    Public Property Email As String
    Public Property Id As Integer
    ''' <summary>
    ''' Nullable, so a row may have no order.
    ''' </summary>
    Public Property IdOrder As Integer?
    Public Property IdStatus As Ralvaro.Model.ParcelStatusType
    Public Property Name As String
    Public Property Phone As String
    Public Property Postage As Decimal
    Public Property Price As Decimal
    Public Property Recipient As String
    ''' <summary>
    ''' Kept separately from IdStatus, and nothing here keeps the two consistent.
    ''' </summary>
    Public Property StatusName As String
    Public Property Street As String
    Public Property Surname As String
    Public Property Variab As String
    ''' <summary>
    ''' Weight is text, unlike the decimal money fields.
    ''' </summary>
    Public Property Weight As String
    Public Property Zip As String
End Class
End Namespace
