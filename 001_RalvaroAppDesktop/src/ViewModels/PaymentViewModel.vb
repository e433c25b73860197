' Base for payment view models, holding the shared amount and date.
Namespace ViewModels
Friend Class PaymentViewModel
    Property Amount As Decimal
    Property [Date] As Date
End Class
End Namespace
