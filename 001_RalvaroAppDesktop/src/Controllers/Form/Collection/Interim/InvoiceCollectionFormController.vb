' Shared base for lists of invoices that belong to some source entity, shown in an editable
' collection form with an invoice toolbar. Rows come from an adapter, and print and PDF requests
' pass the currently selected invoices to their handlers. After each refresh, the row actions are
' enabled only when the list has rows. Each selection change then decides again whether the
' selected invoice can be credited.
Imports Ralvaro.Platform
Imports Ralvaro.Platform.Database
Imports InvoiceType = Ralvaro.Model.InvoiceType

Namespace Controllers.Form.Collection.Interim
    Friend MustInherit Class InvoiceCollectionFormController(Of TSource)
        Inherits InterimCollectionFormController(Of TSource, Ralvaro.Platform.Database.Invoice, ViewModels.InvoiceRowViewModel)

        Protected WithEvents ToolBar As Forms.Collection.InvoiceToolBar
        Private ReadOnly InvoiceRowAdapter As New Adapters.InvoiceRowViewModelAdapter
        Private ReadOnly PrintController As New Controllers.Invoice.InvoicePrintController(DB)
        Private ReadOnly PdfHandler As New Controllers.Invoice.InvoicePdfHandler(DB)

        Public Sub New(ByVal DB As Context)
            MyBase.New(DB)

            ToolBar = New Forms.Collection.InvoiceToolBar(DB)

            ' The toolbar is told about every selected entity, in addition to this class's own
            ' Me_EntitySelected handler.
            AddHandler EntitySelected, AddressOf ToolBar.EntitySelected
        End Sub

        Protected Overrides ReadOnly Property ViewName As String
            Get
                Return "order_invoice"
            End Get
        End Property

        Protected Overrides Function GetToolBar() As ToolStrip
            Return ToolBar
        End Function

        Protected Overrides Function GetViewModel(ByVal Model As Ralvaro.Platform.Database.Invoice) As ViewModels.InvoiceRowViewModel
            Return InvoiceRowAdapter.GetViewModel(Model, DB)
        End Function

        Protected Overrides Sub RefreshView()
            MyBase.RefreshView()

            Dim Model = Me.GetModel

            ' Each Any call enumerates the model again. An empty list disables every row action.
            ToolBar.EditButton.Enabled = Model.Any
            ToolBar.RemoveButton.Enabled = Model.Any
            ToolBar.PrintButton.Enabled = Model.Any
            ToolBar.PdfButton.Enabled = Model.Any
            ' After a refresh, Credit is enabled whenever rows exist. The selection handler then
            ' narrows this to the selected invoice's prefix type.
            ToolBar.CreditButton.Enabled = Model.Any
            ' Visibility counts only enabled credit prefixes, while the selection handler checks
            ' for any credit prefix at all.
            ToolBar.CreditButton.Visible = DB.InvoicePrefix.Any(Function(x) x.Type = InvoiceType.Credit AndAlso x.Enabled)
        End Sub

        Private Sub PrintButton_Click(sender As Object, e As EventArgs) Handles ToolBar.PrintRequest
            PrintController.Print(GetSelectedEntities())
        End Sub

        Private Sub PdftButton_Click(sender As Object, e As EventArgs) Handles ToolBar.PdfRequest
            PdfHandler.Execute(Me.GetSelectedEntities)
        End Sub

        Private Sub Me_EntitySelected(ByVal Entity As Ralvaro.Platform.Database.Invoice) Handles MyBase.EntitySelected
            ' Credit notes are offered only for a selected invoice whose prefix is Invoice or
            ' Tax, and only when a credit prefix exists. A credit invoice itself cannot be
            ' credited again.
            ToolBar.CreditButton.Enabled = Entity IsNot Nothing AndAlso Entity.Prefix IsNot Nothing AndAlso {InvoiceType.Invoice, InvoiceType.Tax}.Contains(Entity.Prefix.Type) AndAlso DB.InvoicePrefix.Any(Function(x) x.Type = InvoiceType.Credit)
        End Sub

    End Class
End Namespace
