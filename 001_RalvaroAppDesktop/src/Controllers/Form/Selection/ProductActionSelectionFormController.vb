' Lets the user pick a product action from a list view. Each row shows two columns, the Id and the
' title from the adapter. Each row is registered with the inherited ViewModelMapper, so the base
' ShowDialog can turn the chosen row back into its ProductAction.
Imports Ralvaro.Platform.Database

Namespace Controllers.Form.Selection
    Friend Class ProductActionSelectionFormController
        Inherits SelectionFormController(Of ProductAction)
        Private ReadOnly TitleViewModelAdapter As New Adapters.ProductActionTitleViewModelAdapter
        Protected Overrides Function GetViewModel(Model As IEnumerable(Of ProductAction)) As ViewModels.Selection.ListViewSelectionViewModel
            Return New ViewModels.Selection.ListViewSelectionViewModel With {
                .ItemCollection = GetItemCollectionViewModel(Model),
                .Text = "Výběr akce",
                .ViewName = "action"
            }
        End Function
        Private Function GetItemCollectionViewModel(Model As IEnumerable(Of ProductAction)) As IEnumerable(Of Windows.Forms.ListViewItem)
            Dim vm As New List(Of ListViewItem)
            For Each i In Model
                Dim item As New ListViewItem(New String() {
                                             i.Id.ToString,
                                             TitleViewModelAdapter.GetViewModel(i)
                                             })
                ' Without this registration, choosing the row could not be mapped back to its
                ' action.
                ViewModelMapper.SetViewModel(i, item)
                vm.Add(item)
            Next
            Return vm
        End Function
    End Class
End Namespace
