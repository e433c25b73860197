' Extends PaymentViewModel with the customer details a cash payment form needs: address, email,
' phone, Ico and Dic. It also holds flags that enable address editing and customer removal.
' Remuneration is typed as IViewModel.
Namespace ViewModels
    Friend Class CashPaymentViewModel
        Inherits PaymentViewModel

        Public Property Address As AddressViewModel
        Public Property AddressEnabled As Boolean
        Public Property CustomerRemoveEnabled As Boolean
        Public Property Remuneration As IViewModel
        Public Property Email As String
        Public Property Phone As String
        Public Property Ico As String
        Public Property Dic As String

    End Class
End Namespace
