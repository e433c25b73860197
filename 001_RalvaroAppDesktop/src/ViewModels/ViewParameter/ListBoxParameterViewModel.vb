' A named list-box parameter holding the items offered and a collection of selected items, so more
' than one can be chosen.
Namespace ViewModels.ViewParameter
    Friend Class ListBoxParameterViewModel(Of TItem)
        Implements IParameterViewModel

        Public Property Name As String Implements IParameterViewModel.Name
        Public Property ItemCollection As IEnumerable(Of TItem)
        Public Property SelectedItemCollection As IEnumerable(Of TItem)

    End Class
End Namespace
