Namespace ViewModels.ViewParameter
    Friend Class TextBoxParameterViewModel(Of TValue)
        Implements IParameterViewModel

        Public Property Name As String Implements IParameterViewModel.Name
        ''' <summary>
        ''' Enabled defaults to True, as for the other parameter view models.
        ''' </summary>
        Public Property Enabled As Boolean = True
        Public Property Value As TValue

    End Class
End Namespace
