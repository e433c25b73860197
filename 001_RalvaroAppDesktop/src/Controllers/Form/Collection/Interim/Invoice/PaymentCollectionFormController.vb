' Manages the payments attached to one invoice in a modal list. The user can create bank or cash
' payments, attach an existing payment picked from a selection form, edit a payment or remove
' payments. Creating, editing and removing go through handler objects. The constructor wires their
' refresh and select events back to this controller, so the list redraws once they finish. Source
' is the invoice being edited, and its PaymentCollection is both the model shown in the list and
' the collection that additions go into.
Imports Ralvaro.Platform

Namespace Controllers.Form.Collection.Interim.Invoice
    Friend Class PaymentCollectionFormController
        Inherits Form.Collection.Interim.PaymentCollectionFormController(Of Ralvaro.Platform.Database.Invoice)

        Private ReadOnly CreateController As New Controllers.Collection.Entity.Invoice.PaymentCreateHandler(DB)

        Private ReadOnly ModifyController As New Controllers.Collection.PaymentModifyHandler(DB)

        Private ReadOnly RemoveController As New Controllers.Collection.EntityRemoveHandler(Of Ralvaro.Platform.Database.Payment)(DB)

        ''' <summary>
        ''' The remove handler is wired only for refresh, so after a removal the list is redrawn but
        ''' nothing is selected.
        ''' </summary>
        Public Sub New(DB As Ralvaro.Platform.Database.Context)
            MyBase.New(DB)
            AddHandler CreateController.RefreshRequest, AddressOf RefreshView
            AddHandler CreateController.SelectRequest, AddressOf SelectEntity
            AddHandler ModifyController.RefreshRequest, AddressOf RefreshView
            AddHandler ModifyController.SelectRequest, AddressOf SelectEntity
            AddHandler RemoveController.RefreshRequest, AddressOf RefreshView
        End Sub

#Region "Properties"

        Protected Overrides ReadOnly Property Text As String
            Get
                Return "Platby k faktuře"
            End Get
        End Property

#End Region

        Protected Overrides Function GetModel() As ICollection(Of Ralvaro.Platform.Database.Payment)
            Return Source.PaymentCollection
        End Function

        Private Sub ToolBar_AddBankRequest(sender As Object, e As EventArgs) Handles ToolBar.AddBankRequest
            ' The type argument decides which kind of payment is created. The invoice's payment
            ' collection is passed as the target, and the invoice itself is passed too.
            CreateController.Create(Of Ralvaro.Platform.Database.BankPayment)(Source.PaymentCollection, Source)
        End Sub

        Private Sub ToolBar_AddCashRequest(sender As Object, e As EventArgs) Handles ToolBar.AddCashRequest
            CreateController.Create(Of Ralvaro.Platform.Database.CashPayment)(Source.PaymentCollection, Source)
        End Sub

        Private Sub ToolBar_AddChooseRequest(sender As Object, e As EventArgs) Handles ToolBar.AddChooseRequest
            ' Opens a selection form over the "payment" view. When no payment comes back, Result
            ' is Nothing and the invoice is left unchanged.
            Dim Result As Ralvaro.Platform.Database.Payment = New Forms.SelectForm("payment", DB, Nothing).GetSelectedEntity(Of Ralvaro.Platform.Database.Payment)()

            If Result IsNot Nothing Then
                ' Reloading overwrites the entity's in-memory values with the database values
                ' before it is re-linked below.
                DB.Entry(Result).Reload()

                MapPayment(Result)

                ' The payment is added to the invoice's own collection, so the refresh that
                ' follows shows it and it can then be selected.
                Source.PaymentCollection.Add(Result)

                RefreshView()
                SelectEntity(Result)
            End If
        End Sub

        Private Sub EditButton_Click(sender As Object, e As EventArgs) Handles ToolBar.EditRequest
            Dim Entity As Ralvaro.Platform.Database.Payment = GetSelectedEntity()

            If Entity IsNot Nothing Then
                ModifyController.Modify(Entity)
            End If
        End Sub

        Private Sub RemoveButton_Click(sender As Object, e As EventArgs) Handles ToolBar.RemoveRequest
            RemoveController.Remove(GetSelectedEntities)
        End Sub

        ''' <summary>
        ''' Detaches the payment from any order or sale and points it at this invoice. Both
        ''' foreign-key fields and the Invoice navigation property are set, so they agree with each
        ''' other.
        ''' </summary>
        Private Sub MapPayment(ByVal Result As Ralvaro.Platform.Database.Payment)
            With Result
                Result.IdOrder = Nothing
                .Sell = Nothing

                .IdInvoice = Source.Id
                .IdInvoicePrefix = Source.IdPrefix
                .Invoice = Source
            End With
        End Sub

    End Class
End Namespace
