' Exports a batch of invoices to PDF in one run per invoice type (invoice, proforma, tax, credit),
' each using a document template from that type's own specification. Execute splits the list by
' Prefix.Type and hands each non-empty group to PrintBySpecification, which resolves the template
' and passes the group to PdfHandler.
Imports Ralvaro.App.Desktop.Forms.Select
Imports Ralvaro.App.Desktop.Platform.Drawing
Imports Ralvaro.Model

Namespace Controllers.Invoice
Friend Class InvoicePdfHandler

    Private ReadOnly DB As Ralvaro.Platform.Database.Context

    Private ReadOnly InnerHandler As PdfHandler

    Public Sub New(DB As Ralvaro.Platform.Database.Context)
        Me.DB = DB

        InnerHandler = New PdfHandler(DB)
    End Sub

    Public Sub Execute(InvoiceList As IEnumerable(Of Ralvaro.Platform.Database.Invoice))
        Dim InvoiceListToBePrinted As List(Of IExportable)

        ' OfType drops any invoice that does not implement IExportable. Invoices whose prefix type
        ' is none of the four are never printed, and each Prefix must be set. For example, three
        ' invoices and two credit notes give two export runs.
        InvoiceListToBePrinted = InvoiceList.Where(Function(x) x.Prefix.Type = InvoiceType.Invoice).OfType(Of IExportable).ToList()

        If InvoiceListToBePrinted.Any() Then
            PrintBySpecification(InvoiceListToBePrinted, New TemplatePrint.InvoicePdfSpecification(DB))
        End If

        InvoiceListToBePrinted = InvoiceList.Where(Function(x) x.Prefix.Type = InvoiceType.Proforma).OfType(Of IExportable).ToList()

        If InvoiceListToBePrinted.Any() Then
            PrintBySpecification(InvoiceListToBePrinted, New TemplatePrint.InvoicePdfProformaSpecification(DB))
        End If

        InvoiceListToBePrinted = InvoiceList.Where(Function(x) x.Prefix.Type = InvoiceType.Tax).OfType(Of IExportable).ToList()

        If InvoiceListToBePrinted.Any() Then
            PrintBySpecification(InvoiceListToBePrinted, New TemplatePrint.InvoicePdfTaxSpecification(DB))
        End If

        InvoiceListToBePrinted = InvoiceList.Where(Function(x) x.Prefix.Type = InvoiceType.Credit).OfType(Of IExportable).ToList()

        If InvoiceListToBePrinted.Any() Then
            PrintBySpecification(InvoiceListToBePrinted, New TemplatePrint.InvoicePdfCreditSpecification(DB))
        End If
    End Sub

    Private Sub PrintBySpecification(Invoices As List(Of IExportable), Specification As Specification)
        Dim Template As Ralvaro.Platform.Database.DocumentTemplate

        ' A single matching template is used without asking; zero or several open the selection
        ' list, and a Nothing result skips this group.
        If Specification.GetResult().Count = 1 Then
            Template = DirectCast(Specification.GetResult()(0), Ralvaro.Platform.Database.DocumentTemplate)
        Else
            Template = DirectCast(New frmSelectListSpecification(Specification).GetSelectedEntity(), Ralvaro.Platform.Database.DocumentTemplate)
        End If

        If Template IsNot Nothing Then
            InnerHandler.Execute(Invoices, Template)
        End If
    End Sub
End Class
End Namespace
