' Search criteria for sales: option collections for status, delivery type and payment type feed
' three combo boxes, with a selected value for each, and free text, nullable ids and a date hold
' the remaining criteria.
Namespace ViewModels.Window.Search
    Friend Class SellSearchViewModel

        Public Property StatusCollection As IEnumerable(Of ComboBoxItemViewModel)
        Public Property DeliveryTypeCollection As IEnumerable(Of ComboBoxItemViewModel)
        Public Property PaymentTypeCollection As IEnumerable(Of ComboBoxItemViewModel)
        Public Property SelectedStatus As ComboBoxItemViewModel
        Public Property SelectedDeliveryType As ComboBoxItemViewModel
        Public Property SelectedPaymentType As ComboBoxItemViewModel
        Public Property Id As Integer?
        Public Property Customer As String
        Public Property Item As String
        Public Property Mail As String
        Public Property IntegrationAukroItem As Long?
        Public Property IntegrationAukroCustomer As String
        Public Property IntegrationShopOrderId As Integer?
        ''' <summary>
        ''' The date is nullable and pairs with DateOperator, which starts as Equal until another
        ''' comparison is chosen.
        ''' </summary>
        Public Property [Date] As Date?
        Public Property DateOperator As DateOperatorType = DateOperatorType.Equal

    End Class

End Namespace
