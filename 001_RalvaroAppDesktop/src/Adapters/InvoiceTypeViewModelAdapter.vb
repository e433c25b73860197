' Turns an invoice type into its Czech display label using a fixed dictionary covering invoice,
' proforma, tax document and credit note.
Namespace Adapters
  Friend Class InvoiceTypeViewModelAdapter
#Region "Constants & Readonly"
    Private ReadOnly Mapping As IDictionary(Of Model.InvoiceType, String) = New Dictionary(Of Model.InvoiceType, String) From {
      {Model.InvoiceType.Invoice, "Faktura"},
      {Model.InvoiceType.Proforma, "Zálohová faktura"},
      {Model.InvoiceType.Tax, "Daňový doklad"},
      {Model.InvoiceType.Credit, "Dobropis"}
    }
#End Region

#Region "Functions"
    Public Function GetViewModel(ByVal Model As Model.InvoiceType) As String
      ' A type missing from Mapping makes the indexer throw KeyNotFoundException.
      Return Mapping.Item(Model)
    End Function
#End Region
  End Class
End Namespace
