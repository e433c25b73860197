' Shared base for invoice list screens. It supplies the invoice toolbar and turns each invoice
' into a row view model through an adapter. Toolbar clicks for edit, remove, print and PDF go to
' dedicated handler objects. The modify and remove handlers report back through RefreshRequest and
' SelectRequest events, which the constructor wires to RefreshView and SelectEntity, so the grid
' is rebuilt after they act. Subclasses decide what the add and credit buttons do and which
' invoices are listed.
Imports Ralvaro.App.Desktop.Controllers.Collection.Entity
Imports Ralvaro.App.Desktop.Controllers.Invoice
Imports Ralvaro.App.Desktop.Forms.Collection
Imports Ralvaro.Model

Namespace Controllers.Form.Collection.Distribution
Friend MustInherit Class InvoiceCollectionFormController(Of TEntity)
    Inherits DistributionCollectionFormController(Of TEntity, Ralvaro.Platform.Database.Invoice, ViewModels.InvoiceRowViewModel)

    Protected WithEvents ToolBar As Forms.Collection.InvoiceToolBar

    ''' <summary>
    ''' Field initializers like these run after MyBase.New completes, so they receive the DB that
    ''' the base constructor has stored.
    ''' </summary>
    Private ReadOnly ModifyController As New InvoiceModifyHandler(DB)
    Private ReadOnly RemoveController As New InvoiceRemoveHandler(DB)

    Private InvoiceRowAdapter As New Adapters.InvoiceRowViewModelAdapter
    Private PrintController As New InvoicePrintController(DB)
    Private PdfHandler As New InvoicePdfHandler(DB)

    Sub New(DB As Ralvaro.Platform.Database.Context)
        MyBase.New(DB)
        ' Assigning the WithEvents field is what attaches the Handles ToolBar.* methods in this
        ' class to the new toolbar.
        ToolBar = New Forms.Collection.InvoiceToolBar(DB)
        AddHandler ModifyController.RefreshRequest, AddressOf RefreshView
        AddHandler ModifyController.SelectRequest, AddressOf SelectEntity
        AddHandler RemoveController.RefreshRequest, AddressOf RefreshView
    End Sub

    Protected Overrides ReadOnly Property ViewName() As String
        Get
            Return "order_invoice"
        End Get
    End Property

    Protected Overrides Function GetToolBar() As ToolStrip
        Return ToolBar
    End Function

    Protected Overrides Function GetViewModel(Model As Ralvaro.Platform.Database.Invoice) As ViewModels.InvoiceRowViewModel
        Return InvoiceRowAdapter.GetViewModel(Model, DB)
    End Function

    Protected Overrides Sub RefreshView()
        MyBase.RefreshView()

        Dim Model = GetModel()

        ' With no rows, every action button is disabled. With at least one row, Credit is enabled
        ' here as well, and Me_EntitySelected then narrows it to the current selection.
        With ToolBar
            .EditButton.Enabled = Model.Any
            .RemoveButton.Enabled = Model.Any
            .PrintButton.Enabled = Model.Any
            .PdfButton.Enabled = Model.Any

            .CreditButton.Enabled = Model.Any
        End With
    End Sub

    Private Sub EditButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolBar.EditRequest
        Dim Entity = GetSelectedEntity()

        ' With no selection there is nothing to edit, so the click is ignored.
        If Object.ReferenceEquals(Entity, Nothing) Then Return

        ModifyController.Modify(Entity)
    End Sub

    Private Sub RemoveButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolBar.RemoveRequest
        RemoveController.Remove(Collection, GetSelectedEntities())
    End Sub

    Private Sub PrintButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolBar.PrintRequest
        PrintController.Print(GetSelectedEntities())
    End Sub

    Private Sub PdftButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolBar.PdfRequest
        PdfHandler.Execute(GetSelectedEntities())
    End Sub

    Private Sub Me_EntitySelected(Entity As Ralvaro.Platform.Database.Invoice) Handles Me.EntitySelected
        ' Credit stays available only for a selected invoice whose prefix type is invoice or tax.
        ' A missing entity, a missing prefix or any other prefix type disables it.
        ToolBar.CreditButton.Enabled = Not Entity Is Nothing AndAlso Not Entity.Prefix Is Nothing AndAlso {InvoiceType.invoice, InvoiceType.tax}.Contains(Entity.Prefix.Type)
    End Sub

    Protected MustOverride Sub ToolBar_AddRequest(Sender As Object, E As EventArgs) Handles ToolBar.AddRequest
    Protected MustOverride Sub ToolBar_AddInvoiceRequest(Sender As Object, E As EventArgs) Handles ToolBar.AddInvoiceRequest
    Protected MustOverride Sub ToolBar_AddProformaRequest(Sender As Object, E As EventArgs) Handles ToolBar.AddProformaRequest
    Protected MustOverride Sub ToolBar_AddTaxRequest(Sender As Object, E As EventArgs) Handles ToolBar.AddTaxRequest
    Protected MustOverride Sub ToolBar_AddCreditRequest(Sender As Object, E As EventArgs) Handles ToolBar.AddCreditRequest
    Protected MustOverride Sub ToolBar_CreditRequest(Sender As Object, E As EventArgs) Handles ToolBar.CreditRequest
End Class
End Namespace
