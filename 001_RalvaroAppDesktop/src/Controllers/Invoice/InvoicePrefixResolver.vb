' Finds the invoice prefix for a type, returning the only enabled one directly; with none or
' several enabled, it lets the user pick from a selection list filtered by that type.
Imports Ralvaro.Model

Namespace Controllers.Invoice
Friend Class InvoicePrefixResolver

    Private ReadOnly DB As Context

    Public Sub New(DB As Context)
        Me.DB = DB
    End Sub

    Public Function Resolve(Type As InvoiceType) As InvoicePrefix
        If DB.InvoicePrefix.Where(Function(x) x.Type = Type And x.Enabled).Count() = 1 Then
            Return DB.InvoicePrefix.First(Function(x) x.Type = Type And x.Enabled)
        Else
            Return New frmSelectListSpecification(New Forms.Select.InvoicePrefixSpecification(Type, CType(DB, Ralvaro.Platform.Database.Context))).GetSelectedEntity(Of InvoicePrefix)()
        End If
    End Function
End Class
End Namespace
