' Wraps a sequence of parameter view models so that a category can hold them as one value.
Imports Ralvaro.App.Desktop.ViewModels.ViewParameter

Namespace ViewModels
Public Class ParameterCollectionViewModel

    Public Property ParameterCollection As IEnumerable(Of IParameterViewModel)

End Class 'ParameterCollectionViewModel
End Namespace
