' Creates a credit invoice from the invoice selected in the grid. It resolves the Credit prefix,
' reserves a number, finds the selected invoice by primary key and builds the credit from it.
Namespace Controllers.Entity.Invoice

    Friend Class CreditInvoiceCreateController
        Inherits InvoiceCreateController

        Public Sub New(PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver)
            MyBase.New(PrimaryKeyResolver)
        End Sub

        Protected Overrides Function CreateEntity(DB As Ralvaro.Platform.Database.Context) As Ralvaro.Platform.Database.Invoice
            Dim PrefixResolver As New Controllers.Invoice.InvoicePrefixResolver(DB)
            ' The inherited Type is ignored; the Credit type is always used here.
            Dim Prefix As Model.InvoicePrefix = PrefixResolver.Resolve(Model.InvoiceType.Credit)
            If Prefix IsNot Nothing Then
                Dim InvoiceNumber As Integer = Ralvaro.Platform.InvoiceNumberHelper.ReserveIdentifier(Prefix.Id, DB)
                ' The number is already reserved when Find runs, so an invoice that isn't found
                ' still leaves a reservation behind.
                Dim CreditedInvoice As Ralvaro.Platform.Database.Invoice = DB.Invoice.Find(PrimaryKeyResolver.GetPrimaryKey)
                If CreditedInvoice IsNot Nothing Then
                    Return ModelFactory.CreateByInvoice(InvoiceNumber, Prefix, CreditedInvoice, DB)
                End If
            End If
            Return Nothing
        End Function

    End Class

End Namespace
