' Adds a bank or cash payment created for a sale into a supplied collection; unlike the invoice
' variant, there is no overload without a collection. CreateEntity picks the factory from the type
' argument and ResolveFormController picks the editor from the payment's runtime type, so the same
' payment kind drives both steps.
Namespace Controllers.Collection.Entity.Sell
    Class PaymentCreateHandler
        Inherits EntityAddHandler(Of Ralvaro.Platform.Database.Payment)

        ''' <summary>
        ''' Initializers run after MyBase.New, so DB is already the member set by the base
        ''' constructor.
        ''' </summary>
        Private ReadOnly BankFactory As New Ralvaro.Platform.Database.Factories.BankPaymentFactory
        Private ReadOnly BankController As New Form.BankPaymentFormController(DB)

        Private ReadOnly CashFactory As New Ralvaro.Platform.Database.Factories.CashPaymentFactory
        Private ReadOnly CashController As New Form.CashPaymentFormController(DB)

        Public Sub New(DB As Ralvaro.Platform.Database.Context)
            MyBase.New(DB)
        End Sub

        Public Overloads Sub Create(Of TModel As Ralvaro.Platform.Database.Payment)(Collection As ICollection(Of Ralvaro.Platform.Database.Payment), Sell As Ralvaro.Platform.Database.Sell)
            Dim ToCreate = CreateEntity(Of TModel)(Sell)
            If ToCreate Is Nothing Then Return

            Add(Collection, ToCreate)
        End Sub

        Protected Overridable Overloads Function CreateEntity(Of TModel As Ralvaro.Platform.Database.Payment)(Sell As Ralvaro.Platform.Database.Sell) As Ralvaro.Platform.Database.Payment
            Dim toCreate As Ralvaro.Platform.Database.Payment

            ' This uses exact type identity. Create(Of BankPayment)(list, sell) uses
            ' BankFactory.Create(sell, DB), and any other type argument, even a derived one,
            ' throws.
            If GetType(TModel) Is GetType(Ralvaro.Platform.Database.BankPayment) Then
                toCreate = BankFactory.Create(Sell, DB)
            ElseIf GetType(TModel) Is GetType(Ralvaro.Platform.Database.CashPayment) Then
                toCreate = CashFactory.Create(Sell, DB)
            Else
                Throw New NotImplementedException
            End If

            Return toCreate
        End Function

        Protected Overrides Function ResolveFormController(Entity As Ralvaro.Platform.Database.Payment) As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Payment)
            Dim formController As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Payment)

            ' TypeOf also accepts subclasses, so a derived bank or cash payment still gets an
            ' editor.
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
