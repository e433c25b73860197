' State for a list view selection: the items, the chosen item, free text and a view name.
Namespace ViewModels.Selection
Class ListViewSelectionViewModel

  Property ItemCollection As IEnumerable(Of ListViewItem)
  Property SelectedItem As ListViewItem
  Property Text As String
  Property ViewName As String

End Class
End Namespace
