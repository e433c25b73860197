' Base class for list-view selection dialogs. A subclass builds the view model and registers each
' ListViewItem with ViewModelMapper. ShowDialog then returns the mapped model of the selected
' item.
Namespace Controllers.Form
    Friend MustInherit Class SelectionFormController(Of TModel As Class)
        Implements ISelectionFormController(Of TModel)
        Protected ReadOnly ViewModelMapper As New WinFormToolkit.ViewModelMapper(Of TModel, Windows.Forms.ListViewItem)
        Protected MustOverride Function GetViewModel(Model As IEnumerable(Of TModel)) As ViewModels.Selection.ListViewSelectionViewModel
        Public Function ShowDialog(ByVal Model As System.Collections.Generic.IEnumerable(Of TModel)) As TModel Implements ISelectionFormController(Of TModel).ShowDialog
            Using Form = New Forms.Selection.ListViewSelectionForm
                Form.ViewModel = GetViewModel(Model)
                ' Only an OK result resolves the selected item. The form is disposed when the
                ' Using block ends.
                If Form.ShowDialog = DialogResult.OK Then Return ViewModelMapper.GetModel(Form.ViewModel.SelectedItem)
            End Using
            ' Returns Nothing on cancel or any other non-OK result.
            Return Nothing
        End Function
    End Class
End Namespace
