' Turns the invoice toolbar's button clicks into public request events, leaving the actual work to
' whoever handles them. The constructor reads the invoice prefixes from the given database context
' to choose which add controls appear: a single add button when at most one document type has
' prefixes, otherwise a drop-down with an entry per type that has a prefix. The host calls
' EntitySelected when the selection changes, so the credit button stays enabled only for invoice
' or tax documents.
Imports System.Data.Entity
Imports System.Windows.Forms

Namespace Forms.Collection
Partial Class InvoiceToolBar

    'Toolbar
    Public Event AddRequest(sender As Object, e As EventArgs)
    Public Event AddInvoiceRequest(sender As Object, e As EventArgs)
    Public Event AddProformaRequest(sender As Object, e As EventArgs)
    Public Event AddTaxRequest(sender As Object, e As EventArgs)
    Public Event AddCreditRequest(sender As Object, e As EventArgs)
    Public Event EditRequest(sender As Object, e As EventArgs)
    Public Event RemoveRequest(sender As Object, e As EventArgs)
    Public Event PrintRequest(sender As Object, e As EventArgs)
    Public Event PdfRequest(sender As Object, e As EventArgs)
    ''' <summary>
    ''' Raised by the credit button, whose enabled state EntitySelected controls; AddCreditRequest
    ''' comes from the add-credit entry instead.
    ''' </summary>
    Public Event CreditRequest(sender As Object, e As EventArgs)

    Public Sub New(DB As Model.Context)
        MyBase.New()
        Me.InitializeComponent()

        'Druhy dokladů
        Dim AvailableInvoiceGroups As Integer = (From x In DB.InvoicePrefix Select x.Type).Distinct().Count()
        ' Example: prefixes of types Invoice and Proforma give a distinct count of 2, so the plain
        ' button hides and the drop-down shows; with no prefixes at all the count is 0 and the
        ' plain button still shows.
        Me.AddButton.Visible = AvailableInvoiceGroups <= 1
        Me.AddDropDownButton.Visible = (AvailableInvoiceGroups > 1)

        ' Each type entry shows only when at least one prefix of that type exists, separate from
        ' the choice between the plain button and the drop-down.
        Me.AddInvoiceButton.Visible = ((From x In DB.InvoicePrefix Where x.Type = Model.InvoiceType.Invoice).Any)
        Me.AddProformaButton.Visible = ((From x In DB.InvoicePrefix Where x.Type = Model.InvoiceType.Proforma).Any)
        Me.AddTaxButton.Visible = ((From x In DB.InvoicePrefix Where x.Type = Model.InvoiceType.Tax).Any)
        Me.AddCreditButton.Visible = ((From x In DB.InvoicePrefix Where x.Type = Model.InvoiceType.Credit).Any)
    End Sub

#Region "Toolbar Event Handlers"
    Private Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddButton.Click
        ' The sender passed on is the clicked button, not the toolbar.
        RaiseEvent AddRequest(sender, e)
    End Sub

    Private Sub AddInvoiceButton_Click(sender As Object, e As EventArgs) Handles AddInvoiceButton.Click
        RaiseEvent AddInvoiceRequest(sender, e)
    End Sub

    Private Sub AddProformaButton_Click(sender As Object, e As EventArgs) Handles AddProformaButton.Click
        RaiseEvent AddProformaRequest(sender, e)
    End Sub

    Private Sub AddTaxButton_Click(sender As Object, e As EventArgs) Handles AddTaxButton.Click
        RaiseEvent AddTaxRequest(sender, e)
    End Sub

    Private Sub AddCreditButton_Click(sender As Object, e As EventArgs) Handles AddCreditButton.Click
        RaiseEvent AddCreditRequest(sender, e)
    End Sub

    Private Sub EditButton_Click(sender As Object, e As EventArgs) Handles EditButton.Click
        RaiseEvent EditRequest(sender, e)
    End Sub

    Private Sub RemoveButton_Click(sender As Object, e As EventArgs) Handles RemoveButton.Click
        RaiseEvent RemoveRequest(sender, e)
    End Sub

    Private Sub PrintButton_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        RaiseEvent PrintRequest(sender, e)
    End Sub

    Private Sub PdfButton_Click(sender As Object, e As EventArgs) Handles PdfButton.Click
        RaiseEvent PdfRequest(sender, e)
    End Sub

    Private Sub CreditButton_Click(sender As Object, e As EventArgs) Handles CreditButton.Click
        RaiseEvent CreditRequest(sender, e)
    End Sub
#End Region


    Public Sub EntitySelected(Entity As Ralvaro.Platform.Database.Invoice)
        Dim CreditableTypes As Model.InvoiceType() = New Model.InvoiceType() {
         Model.InvoiceType.Invoice,
         Model.InvoiceType.Tax
        }
        ' When the document has no prefix, the credit button keeps the enabled state left by the
        ' previous selection.
        If (Entity.Prefix IsNot Nothing) Then
            Me.CreditButton.Enabled = CreditableTypes.Contains(Entity.Prefix.Type)
        End If
    End Sub

End Class
End Namespace
