' Lists the invoices attached to a Sell record and turns toolbar actions into calls on three
' handlers built over the same database context. Each handler's RefreshRequest feeds back into
' RefreshView, and the create and modify handlers' SelectRequest feeds into SelectEntity. This
' lets the list reload and select the affected invoice after an action. Double-clicking an invoice
' opens it for modification, and each refresh checks again whether a tax invoice can be added.
Imports Ralvaro.App.Desktop.Controllers.Collection.Entity.Sell

Namespace Controllers.Form.Collection.Interim.Sell

    Friend Class InvoiceCollectionFormController
        Inherits Form.Collection.Interim.InvoiceCollectionFormController(Of Ralvaro.Platform.Database.Sell)

        Private ReadOnly CreateController As InvoiceCreateHandler
        Private ReadOnly ModifyController As Controllers.Collection.Entity.InvoiceModifyHandler
        Private ReadOnly RemoveController As Controllers.Collection.Entity.InvoiceRemoveHandler

        Protected Overrides ReadOnly Property Text As String
            Get
                Return "Faktury k objednávce"
            End Get
        End Property

        Public Sub New(DB As Ralvaro.Platform.Database.Context)
            MyBase.New(DB)
            CreateController = New InvoiceCreateHandler(DB)
            ModifyController = New Controllers.Collection.Entity.InvoiceModifyHandler(DB)
            RemoveController = New Controllers.Collection.Entity.InvoiceRemoveHandler(DB)

            ' These subscriptions must come after the handler construction above, because
            ' AddHandler on an unset field would fail.
            AddHandler CreateController.RefreshRequest, AddressOf RefreshView
            AddHandler CreateController.SelectRequest, AddressOf SelectEntity
            AddHandler ModifyController.RefreshRequest, AddressOf RefreshView
            AddHandler ModifyController.SelectRequest, AddressOf SelectEntity
            AddHandler RemoveController.RefreshRequest, AddressOf RefreshView
            AddHandler EntityDoubleClicked, AddressOf ModifyController.Modify
        End Sub

        Protected Overrides Function GetModel() As ICollection(Of Ralvaro.Platform.Database.Invoice)
            Return Source.InvoiceCollection
        End Function

        Protected Overrides Sub RefreshView()
            MyBase.RefreshView()
            ' The tax button is enabled only when SellHelper finds payments on this Sell that lack
            ' a tax invoice. If every payment already has one, the button is disabled.
            ToolBar.AddTaxButton.Enabled = Ralvaro.Platform.SellHelper.GetPaymentsWithoutTaxInvoice(Source).Any()
        End Sub

        Private Sub ToolBar_AddRequest(sender As Object, e As EventArgs) Handles ToolBar.AddRequest
            ' The generic add uses the type of the first InvoicePrefix row, so at least one prefix
            ' must exist or First throws.
            CreateController.Create(Source, DB.InvoicePrefix.First.Type)
        End Sub

        Private Sub ToolBar_AddInvoiceRequest(sender As Object, e As EventArgs) Handles ToolBar.AddInvoiceRequest
            CreateController.Create(Source, Model.InvoiceType.Invoice)
        End Sub

        Private Sub ToolBar_AddProformaRequest(sender As Object, e As EventArgs) Handles ToolBar.AddProformaRequest
            CreateController.Create(Source, Model.InvoiceType.Proforma)
        End Sub

        Private Sub ToolBar_AddTaxRequest(sender As Object, e As EventArgs) Handles ToolBar.AddTaxRequest
            CreateController.CreateTaxInvoice(Source)
        End Sub

        Private Sub ToolBar_AddCreditRequest(sender As Object, e As EventArgs) Handles ToolBar.AddCreditRequest
            CreateController.Create(Source, Model.InvoiceType.Credit)
        End Sub

        Private Sub ToolBar_CreditRequest(sender As Object, e As EventArgs) Handles ToolBar.CreditRequest
            ' This credit note is created from the selected invoice, not from the Sell, and the
            ' request is ignored when nothing is selected.
            Dim Invoice = GetSelectedEntity()
            If Invoice IsNot Nothing Then
                CreateController.Create(Invoice, Model.InvoiceType.Credit)
            End If
        End Sub

        Private Sub EditButton_Click(sender As Object, e As EventArgs) Handles ToolBar.EditRequest
            Dim Invoice = GetSelectedEntity()
            If Invoice IsNot Nothing Then
                ModifyController.Modify(Invoice)
            End If
        End Sub

        Private Sub RemoveButton_Click(sender As Object, e As EventArgs) Handles ToolBar.RemoveRequest
            ' The whole selection goes to the remove handler in one call.
            RemoveController.Remove(GetSelectedEntities)
        End Sub

    End Class

End Namespace
