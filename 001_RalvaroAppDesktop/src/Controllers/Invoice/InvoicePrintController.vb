' Prints a batch of invoices by splitting it on each invoice's prefix type into four groups:
' invoice, proforma, tax and credit. Each non-empty group is printed with a document template
' chosen for its type. A type-specific specification supplies the candidate templates. A single
' candidate is used directly; otherwise the user picks one in a selection form. The group and the
' chosen template then go to a PrintingController built over the same database context.
Imports Ralvaro.App.Desktop.Forms.Select

Namespace Controllers.Invoice

    Friend Class InvoicePrintController

        Private ReadOnly DB As Ralvaro.Platform.Database.Context
        Private ReadOnly PrintingController As Platform.Drawing.PrintingController

        Public Sub New(DB As Ralvaro.Platform.Database.Context)

            Me.DB = DB
            Me.PrintingController = New Platform.Drawing.PrintingController(DB)

        End Sub

        Public Sub Print(InvoiceList As IEnumerable(Of Ralvaro.Platform.Database.Invoice))

            ' Invoices whose prefix type matches none of the four types are never printed. OfType
            ' also drops any entry that does not implement IExportable.
            Dim Invoices = InvoiceList.Where(Function(x) x.Prefix.Type = Ralvaro.Model.InvoiceType.Invoice).OfType(Of Ralvaro.Model.IExportable).ToList
            If Invoices.Any Then
                PrintBySpecification(Invoices, New Forms.Select.TemplatePrint.InvoiceSpecification(Me.DB))
            End If

            Dim ProformaInvoices = InvoiceList.Where(Function(x) x.Prefix.Type = Ralvaro.Model.InvoiceType.Proforma).OfType(Of Ralvaro.Model.IExportable).ToList
            If ProformaInvoices.Any Then
                PrintBySpecification(ProformaInvoices, New Forms.Select.TemplatePrint.InvoiceProformaSpecification(Me.DB))
            End If

            Dim TaxInvoices = InvoiceList.Where(Function(x) x.Prefix.Type = Ralvaro.Model.InvoiceType.Tax).OfType(Of Ralvaro.Model.IExportable).ToList
            If TaxInvoices.Any Then
                PrintBySpecification(TaxInvoices, New Forms.Select.TemplatePrint.InvoiceTaxSpecification(Me.DB))
            End If

            Dim CreditInvoices = InvoiceList.Where(Function(x) x.Prefix.Type = Ralvaro.Model.InvoiceType.Credit).OfType(Of Ralvaro.Model.IExportable).ToList
            If CreditInvoices.Any Then
                PrintBySpecification(CreditInvoices, New Forms.Select.TemplatePrint.InvoiceCreditSpecification(Me.DB))
            End If

        End Sub

        Private Sub PrintBySpecification(Invoices As List(Of Ralvaro.Model.IExportable), Specification As Specification)

            Dim Model As Ralvaro.Platform.Database.DocumentTemplate = Nothing

            ' Exactly one candidate template is used without asking. With none or several, the
            ' user chooses in the selection form.
            If Specification.GetResult.Count = 1 Then

                Model = Specification.GetResult(0)

            Else

                Dim SelectForm = New frmSelectListSpecification(Specification)
                Model = SelectForm.GetSelectedEntity

            End If

            ' When no template comes back, this group is skipped without any message.
            If Not Model Is Nothing Then

                Me.PrintingController.Execute(Invoices, Model)

            End If

        End Sub

    End Class

End Namespace
