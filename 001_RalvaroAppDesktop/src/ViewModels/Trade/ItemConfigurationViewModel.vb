' An item's configuration is simply a list of parameter view models.
Imports Ralvaro.App.Desktop.ViewModels.ViewParameter

Namespace ViewModels.Trade
Friend Class ItemConfigurationViewModel
    Inherits List(Of IParameterViewModel)

End Class
End Namespace
