' State of a sale form. Delivery type, payment type and status each sit beside the collection they
' are picked from, plus the item list with its selected row and a workflow view model.
Namespace ViewModels
Public Class SellViewModel
    Public Property DeliveryType As IViewModel
    Public Property DeliveryTypeCollection As IEnumerable(Of IViewModel)
    Public Property PaymentType As ComboBoxItemViewModel
    Public Property PaymentTypeCollection As IEnumerable(Of ComboBoxItemViewModel)
    Public Property Status As ComboBoxItemViewModel
    Public Property StatusCollection As IEnumerable(Of ComboBoxItemViewModel)
    Public Property SelectedItem As Sell.ItemRowViewModel
    Public Property ItemCollection As System.ComponentModel.BindingList(Of Sell.ItemRowViewModel)
    Public Property Workflow As Sell.WorkflowViewModel
End Class
End Namespace
