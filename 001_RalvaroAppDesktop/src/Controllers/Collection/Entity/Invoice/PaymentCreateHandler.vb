' Adds a bank or cash payment created for an invoice, choosing the factory from the requested type
' argument and, for editing, a form controller from the payment's runtime type. Both Create
' overloads build the entity first, then hand it to the inherited Add, either standalone or into a
' supplied collection. A Nothing entity ends the call without adding anything.
Namespace Controllers.Collection.Entity.Invoice
    Class PaymentCreateHandler
        Inherits EntityAddHandler(Of Ralvaro.Platform.Database.Payment)

        ''' <summary>
        ''' Field initializers run after MyBase.New, so DB here is the member the base constructor
        ''' has set, not the constructor's parameter.
        ''' </summary>
        Private ReadOnly BankFactory As New Ralvaro.Platform.Database.Factories.BankPaymentFactory
        Private ReadOnly BankController As New Form.BankPaymentFormController(DB)

        Private ReadOnly CashFactory As New Ralvaro.Platform.Database.Factories.CashPaymentFactory
        Private ReadOnly CashController As New Form.CashPaymentFormController(DB)

        Public Sub New(DB As Ralvaro.Platform.Database.Context)
            MyBase.New(DB)
        End Sub

        Public Overloads Sub Create(Of TModel As Ralvaro.Platform.Database.Payment)(Invoice As Ralvaro.Platform.Database.Invoice)
            Dim ToCreate = CreateEntity(Of TModel)(Invoice)
            If ToCreate Is Nothing Then Return

            Add(ToCreate)
        End Sub

        Public Overloads Sub Create(Of TModel As Ralvaro.Platform.Database.Payment)(Collection As ICollection(Of Ralvaro.Platform.Database.Payment), Invoice As Ralvaro.Platform.Database.Invoice)
            Dim ToCreate = CreateEntity(Of TModel)(Invoice)
            If ToCreate Is Nothing Then Return

            Add(Collection, ToCreate)
        End Sub

        Protected Overridable Overloads Function CreateEntity(Of TModel As Ralvaro.Platform.Database.Payment)(Invoice As Ralvaro.Platform.Database.Invoice) As Ralvaro.Platform.Database.Payment
            Dim toCreate As Ralvaro.Platform.Database.Payment

            ' This matches the exact type argument. Create(Of CashPayment)(invoice) goes to
            ' CashFactory.Create(invoice, DB), while a type derived from either payment class
            ' falls through to the exception.
            If GetType(TModel) Is GetType(Ralvaro.Platform.Database.BankPayment) Then
                toCreate = BankFactory.Create(Invoice, DB)
            ElseIf GetType(TModel) Is GetType(Ralvaro.Platform.Database.CashPayment) Then
                toCreate = CashFactory.Create(Invoice, DB)
            Else
                Throw New NotImplementedException
            End If

            Return toCreate
        End Function

        Protected Overrides Function ResolveFormController(Entity As Ralvaro.Platform.Database.Payment) As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Payment)
            Dim formController As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Payment)

            ' TypeOf also accepts subclasses, so unlike CreateEntity, a derived bank or cash
            ' payment still gets its base class's form controller.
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
