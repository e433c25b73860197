' Edits existing payments. IntegrationAukroPayment entities open a related form through
' Common.EditRelatedForm, while every other payment goes through the inherited modify flow with a
' bank or cash form controller.
Namespace Controllers.Collection
    Class PaymentModifyHandler
        Inherits EntityModifyHandler(Of Ralvaro.Platform.Database.Payment)

        Sub New(DB As Ralvaro.Platform.Database.Context)
            MyBase.New(DB)
        End Sub

        Public Overrides Sub Modify(Entity As Ralvaro.Platform.Database.Payment)
            ' This type is tested first because ResolveFormController below has no branch for it
            ' and would throw NotImplementedException.
            If TypeOf Entity Is Ralvaro.Platform.Database.IntegrationAukroPayment Then
                Common.EditRelatedForm("payment", Entity, DB)

                ' Refresh is requested before selection, so the edited entity is selected among
                ' reloaded data.
                RaiseRefreshRequest()
                RaiseSelectRequest(Entity)
            Else
                MyBase.Modify(Entity)
            End If
        End Sub

        Protected Overrides Function ResolveFormController(Entity As Ralvaro.Platform.Database.Payment) As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Payment)
            Dim formController As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Payment)

            If TypeOf Entity Is Ralvaro.Platform.Database.BankPayment Then
                formController = New Form.BankPaymentFormController(DB)
            ElseIf TypeOf Entity Is Ralvaro.Platform.Database.CashPayment Then
                formController = New Form.CashPaymentFormController(DB)
            Else
                Throw New NotImplementedException
            End If

            Return formController
        End Function

    End Class
End Namespace
