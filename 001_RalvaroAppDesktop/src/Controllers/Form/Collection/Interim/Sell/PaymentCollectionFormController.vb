' Lists the payments of one order, covering those booked on the order and those booked on its
' invoices, and lets the user add a bank or cash payment, attach an existing payment, edit or
' remove. The create and modify handlers answer with RefreshRequest and SelectRequest, so the list
' reloads and selects the affected payment, while the remove handler only asks for a reload.
' Attaching an existing payment is done here directly rather than through a handler.
Namespace Controllers.Form.Collection.Interim.Sell
    Friend Class PaymentCollectionFormController
        Inherits Ralvaro.App.Desktop.Controllers.Form.Collection.Interim.PaymentCollectionFormController(Of Ralvaro.Platform.Database.Sell)

        Private ReadOnly CreateController As Controllers.Collection.Entity.Sell.PaymentCreateHandler
        Private ReadOnly ModifyController As Controllers.Collection.PaymentModifyHandler
        Private ReadOnly RemoveController As Controllers.Collection.EntityRemoveHandler(Of Ralvaro.Platform.Database.Payment)

        Protected Overrides ReadOnly Property Text As String
            Get
                Return "Platby k objednávce"
            End Get
        End Property

        Public Sub New(DB As Ralvaro.Platform.Database.Context)
            MyBase.New(DB)
            CreateController = New Controllers.Collection.Entity.Sell.PaymentCreateHandler(DB)
            ModifyController = New Controllers.Collection.PaymentModifyHandler(DB)
            RemoveController = New Controllers.Collection.EntityRemoveHandler(Of Ralvaro.Platform.Database.Payment)(DB)
            AddHandler CreateController.RefreshRequest, AddressOf RefreshView
            AddHandler CreateController.SelectRequest, AddressOf SelectEntity
            AddHandler ModifyController.RefreshRequest, AddressOf RefreshView
            AddHandler ModifyController.SelectRequest, AddressOf SelectEntity
            AddHandler RemoveController.RefreshRequest, AddressOf RefreshView
        End Sub

        Protected Overrides Function GetModel() As ICollection(Of Ralvaro.Platform.Database.Payment)
            ' Union drops duplicates, so with order payments A and B and invoice payments B and C
            ' the list shows A, B and C.
            Return Source.PaymentCollection.
                Union(Source.InvoiceCollection.SelectMany(Function(x) x.PaymentCollection)).
                    ToList()
        End Function

#Region "Event handlers for ToolBar"
        Private Sub ToolBar_AddBankRequest(ByVal sender As Object, ByVal e As EventArgs) Handles ToolBar.AddBankRequest
            ' The order's own payment collection is passed as the target, with the order as the
            ' source.
            CreateController.Create(Of Ralvaro.Platform.Database.BankPayment)(Source.PaymentCollection, Source)
        End Sub

        Private Sub ToolBar_AddCashRequest(ByVal sender As Object, ByVal e As EventArgs) Handles ToolBar.AddCashRequest
            CreateController.Create(Of Ralvaro.Platform.Database.CashPayment)(Source.PaymentCollection, Source)
        End Sub

        Private Sub ToolBar_AddChooseRequest(ByVal sender As Object, ByVal e As EventArgs) Handles ToolBar.AddChooseRequest
            Dim NewModel As Ralvaro.Platform.Database.Payment = (New Ralvaro.App.Desktop.Forms.SelectForm("payment", DB, Nothing)).GetSelectedEntity(Of Ralvaro.Platform.Database.Payment)()

            ' If no payment was chosen, nothing changes.
            If NewModel IsNot Nothing Then
                ' Reloading first replaces any unsaved values on the picked payment with the
                ' stored ones; done after MapPayment, it would wipe out the new order link.
                DB.Entry(NewModel).Reload()

                MapPayment(NewModel)

                ' The payment is added to the order's collection only after it has been reloaded
                ' and relinked, and it is then shown selected.
                Source.PaymentCollection.Add(NewModel)

                RefreshView()

                SelectEntity(NewModel)
            End If
        End Sub

        Private Sub EditButton_Click(sender As Object, e As EventArgs) Handles ToolBar.EditRequest
            Dim Model As Ralvaro.Platform.Database.Payment = GetSelectedEntity()
            If Model IsNot Nothing Then
                ModifyController.Modify(Model)
            End If
        End Sub

        Private Sub RemoveButton_Click(sender As Object, e As EventArgs) Handles ToolBar.RemoveRequest
            RemoveController.Remove(GetSelectedEntities())
        End Sub
#End Region

        ''' <summary>
        ''' Moves a picked payment from wherever it was booked onto this order.
        ''' </summary>
        Private Sub MapPayment(ByVal Result As Ralvaro.Platform.Database.Payment)
            With Result
                ' The invoice key, prefix and reference are all cleared together, so they cannot
                ' disagree with each other.
                .IdInvoice = Nothing
                .IdInvoicePrefix = Nothing
                .Invoice = Nothing

                .IdOrder = Source.Id
                .Sell = Source
            End With
        End Sub
    End Class
End Namespace
