' Finds who sent a payment, checking the runtime subtype in the same way as the account name
' adapter. Cash joins the payer's name and surname, bank uses FromName and Aukro uses the
' customer's username. An unrecognised subtype or a missing Aukro customer gives Nothing.
Namespace Adapters
  Friend Class PaymentSenderNameViewModelAdapter
#Region "Functions"
    Public Function GetViewModel(ByVal Model As Ralvaro.Platform.Database.Payment) As String
      If TypeOf Model Is Ralvaro.Platform.Database.CashPayment Then
        ' Each cast selects the private overload for that subtype; without the cast, the call
        ' would resolve to this public method again.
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
      ' The result is not trimmed, so a missing surname leaves a trailing space, and if both parts
      ' are missing the result is a single space.
      Return String.Format("{0} {1}", Model.Name, Model.Surname)
    End Function

    Private Function GetViewModel(ByVal Model As Ralvaro.Platform.Database.BankPayment) As String
      Return Model.FromName
    End Function

    Private Function GetViewModel(ByVal Model As Ralvaro.Platform.Database.IntegrationAukroPayment) As String
      If Model.IntegrationAukroCustomer IsNot Nothing Then
        Return Model.IntegrationAukroCustomer.Username
      Else
        Return Nothing
      End If
    End Function
#End Region
  End Class
End Namespace
