' A parameter view model identified by a settable Name string.
Namespace ViewModels.ViewParameter

    Public Interface IParameterViewModel

        Property Name As String

    End Interface
End Namespace
