' Pairs a decimal price value with its VatViewModel settings.
Namespace ViewModels
Class PriceViewModel

  Property Value As Decimal
  Property Vat As VatViewModel

End Class
End Namespace
