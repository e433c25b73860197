' A list of combo box parameters whose choices are integer keys paired with string values.
Imports Ralvaro.App.Desktop.ViewModels.ViewParameter

Namespace ViewModels.Shop.Aukro
Friend Class OfferProductConfigurationViewModel
    Inherits List(Of ComboBoxParameterViewModel(Of KeyValueViewModel(Of Integer, String)))

End Class
End Namespace
