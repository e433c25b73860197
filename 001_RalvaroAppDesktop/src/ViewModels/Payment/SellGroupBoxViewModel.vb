' Sale data for a group box, holding identifier, title, name, login, price and amount to pay, with
' no logic.
Namespace ViewModels.Payment
Public Class SellGroupBoxViewModel
    Implements IViewModel

    Public Sub New()
        MyBase.New()
    End Sub

    Public Property Id As Integer
    Public Property Title As String
    Public Property Name As String
    Public Property Login As String
    Public Property Variab As String
    Public Property Price As Decimal
    Public Property AmountToPay As Decimal
End Class
End Namespace
