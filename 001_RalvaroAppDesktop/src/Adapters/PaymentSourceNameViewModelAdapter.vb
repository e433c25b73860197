' Labels where a payment came from with one fixed string per runtime subtype: cash, bank or Aukro.
' The label depends only on the type, never on field values, and any other subtype gives Nothing.
Namespace Adapters
  Friend Class PaymentSourceNameViewModelAdapter
#Region "Functions"
    Public Function GetViewModel(ByVal Model As Ralvaro.Platform.Database.Payment) As String
      ' The first matching TypeOf branch wins. The cast then routes the call to the private
      ' overload for that subtype.
      If TypeOf Model Is Ralvaro.Platform.Database.CashPayment Then
        Return GetViewModel(CType(Model, Ralvaro.Platform.Database.CashPayment))
      ElseIf TypeOf Model Is Ralvaro.Platform.Database.BankPayment Then
        Return GetViewModel(CType(Model, Ralvaro.Platform.Database.BankPayment))
      ElseIf TypeOf Model Is Ralvaro.Platform.Database.IntegrationAukroPayment Then
        Return GetViewModel(CType(Model, Ralvaro.Platform.Database.IntegrationAukroPayment))
      Else
        Return Nothing
      End If
    End Function

    Private Function GetViewModel(ByVal Model As Ralvaro.Platform.Database.CashPayment) As String
      Return "Hotově"
    End Function

    Private Function GetViewModel(ByVal Model As Ralvaro.Platform.Database.BankPayment) As String
      Return "Banka"
    End Function

    Private Function GetViewModel(ByVal Model As Ralvaro.Platform.Database.IntegrationAukroPayment) As String
      Return "Aukro Platba"
    End Function
#End Region
  End Class
End Namespace
