' Holds an invoice prefix's id, type and enable flags, plus the type-to-label pairs offered for
' selection.
Imports Ralvaro.Model

Namespace ViewModels
Friend Class InvoicePrefixViewModel
    Property Id As String
    Property IdEnabled As Boolean
    Property Type As InvoiceType
    Property Enabled As Boolean
    Property TypeList As IList(Of KeyValuePair(Of InvoiceType, String))
End Class
End Namespace
