' A named combo-box parameter holding the items offered and the one selected, both typed by TItem.
Namespace ViewModels.ViewParameter
    Friend Class ComboBoxParameterViewModel(Of TItem)
        Implements IParameterViewModel

        Public Property Name As String Implements IParameterViewModel.Name
        ''' <summary>
        ''' New instances start enabled.
        ''' </summary>
        Public Property Enabled As Boolean = True
        Public Property ItemCollection As IEnumerable(Of TItem)
        Public Property SelectedItem As TItem

    End Class
End Namespace
