' Builds the selection list for sell actions, one row per action showing its id and the title from
' the title adapter. Each row is registered with the inherited view-model mapper, so a chosen row
' leads back to its action. The caption and view name are fixed values.
Namespace Controllers.Form.Selection
Friend Class SellActionSelectionFormController
    Inherits SelectionFormController(Of Ralvaro.Platform.Database.SellAction)
    Private ReadOnly TitleViewModelAdapter As Adapters.SellActionTitleViewModelAdapter = New Adapters.SellActionTitleViewModelAdapter

    Protected Overrides Function GetViewModel(Model As IEnumerable(Of Ralvaro.Platform.Database.SellAction)) As ViewModels.Selection.ListViewSelectionViewModel
        Return New ViewModels.Selection.ListViewSelectionViewModel With {.ItemCollection = GetItemCollectionViewModel(Model), .Text = "Výběr akce", .ViewName = "action"}
    End Function

    Private Function GetItemCollectionViewModel(Model As IEnumerable(Of Ralvaro.Platform.Database.SellAction)) As IEnumerable(Of ListViewItem)
        Dim ViewModel As List(Of ListViewItem) = New List(Of ListViewItem)

        For Each Action In Model
            ' The first column is the numeric id and the second the adapter's title text, in that
            ' order.
            Dim ListViewItem As ListViewItem = New ListViewItem({Action.Id.ToString, TitleViewModelAdapter.GetViewModel(Action)})
            ViewModelMapper.SetViewModel(Action, ListViewItem)
            ViewModel.Add(ListViewItem)
        Next

        Return ViewModel
    End Function
End Class
End Namespace
