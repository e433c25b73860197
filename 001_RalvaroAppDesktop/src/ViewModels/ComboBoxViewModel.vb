' Holds the items offered by a combo box and the selected item.
Namespace ViewModels
Public Class ComboBoxViewModel
    Public Property ItemCollection As IEnumerable(Of ComboBoxItemViewModel)
    Public Property SelectedItem As ComboBoxItemViewModel
End Class
End Namespace
