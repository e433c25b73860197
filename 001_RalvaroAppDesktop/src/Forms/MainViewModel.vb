' Plain auto-implemented Boolean flags, one per application view, with no logic of their own. Each
' stays False until something sets it.
Namespace Forms
Class MainViewModel

    Public Property AssemblyViewEnabled As Boolean

    Public Property BuyViewEnabled As Boolean

    Public Property CustomerViewEnabled As Boolean

    Public Property InvoiceViewEnabled As Boolean

    Public Property ParcelViewEnabled As Boolean

    Public Property PaymentViewEnabled As Boolean

    Public Property ProductViewEnabled As Boolean

    Public Property SellViewEnabled As Boolean

    Public Property ServisViewEnabled As Boolean

    Public Property IntegrationAukroViewEnabled As Boolean

End Class
End Namespace
