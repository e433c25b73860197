' Finds the account a payment came into by checking the payment's runtime subtype and calling the
' matching private overload. Cash gives a fixed label, bank gives the bank account's name and
' Aukro gives the integration account's login. An unrecognised subtype or a missing related
' account gives Nothing.
Namespace Adapters
  Friend Class PaymentAccountNameViewModelAdapter
#Region "Functions"
    Public Function GetViewModel(ByVal Model As Ralvaro.Platform.Database.Payment) As String
      ' The CType casts make overload resolution choose the subtype-specific private GetViewModel.
      ' Passing the value typed as Payment would bind back to this public method and recurse.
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
      Return "Hotovost"
    End Function

    Private Function GetViewModel(ByVal Model As Ralvaro.Platform.Database.BankPayment) As String
      If Model.BankAccount IsNot Nothing Then
        Return Model.BankAccount.Name
      Else
        Return Nothing
      End If
    End Function

    Private Function GetViewModel(ByVal Model As Ralvaro.Platform.Database.IntegrationAukroPayment) As String
      If Model.IntegrationAukroAccount IsNot Nothing Then
        Return Model.IntegrationAukroAccount.Login
      Else
        Return Nothing
      End If
    End Function
#End Region
  End Class
End Namespace
