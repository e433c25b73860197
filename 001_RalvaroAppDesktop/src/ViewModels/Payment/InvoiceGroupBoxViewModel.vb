' Invoice data for a group box, holding number, title, name, price and amount to pay.
Namespace ViewModels.Payment
Public Class InvoiceGroupBoxViewModel
    Implements IViewModel

    Public Sub New()
        MyBase.New()
    End Sub

    Public Property Number As String
    Public Property Title As String
    Public Property Name As String
    Public Property Price As Decimal
    Public Property AmountToPay As Decimal
End Class
End Namespace
