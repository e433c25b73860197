' Holds an invoice's header fields, customer address and identifiers, and its editable line items
' with one selected row; the total is computed from those items rather than stored.
Imports System.ComponentModel

Namespace ViewModels
Friend Class InvoiceViewModel

    Property Text As String
    Property Number As String
    Property DateCreated As DateTime
    Property DateTaxed As DateTime
    Property DateDue As DateTime
    Property Note As String
    Property Address As AddressViewModel
    Property Ico As String
    Property Dic As String
    Property PaymentEnabled As Boolean
    Property SellEnabled As Boolean

    ''' <summary>
    ''' Recomputed on every read as the sum of price times quantity, so items 2 × 50 and 1 × 30 give
    ''' 130; Items must be set before this is read.
    ''' </summary>
    ReadOnly Property Price As Decimal
        Get
            Return Items.Sum(Function(x) x.Price * x.Quantity)
        End Get
    End Property

    Property SelectedItem As InvoiceItemRowViewModel
    Property Items As BindingList(Of InvoiceItemRowViewModel)
End Class
End Namespace
