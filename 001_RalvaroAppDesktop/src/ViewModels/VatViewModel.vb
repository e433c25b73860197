' VAT settings: whether VAT is included, the selected Byte rate, and rate choices keyed by Byte
' with string labels.
Namespace ViewModels
Class VatViewModel

  Property IsIncluded As Boolean

  Property SelectedRate As Byte
  Property RateCollection As IEnumerable(Of KeyValueViewModel(Of Byte, String))

End Class
End Namespace
