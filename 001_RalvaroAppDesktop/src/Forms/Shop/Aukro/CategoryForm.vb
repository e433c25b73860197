Imports Ralvaro.App.Desktop.ViewModels.Integration.Aukro

Namespace Forms.Shop.Aukro
''' <summary>
''' Picks an Aukro category from the category tree; the controller decides the dialog result.
''' </summary>
Friend Class CategoryForm
    Implements IForm(Of CategorySelectionViewModel)

    Public Event ConfirmClicked(Sender As CategoryForm)
    Public Event CancelClicked(Sender As CategoryForm)
    Public Event FindClicked(Sender As CategoryForm)
    Public Event CategorySelected(Sender As CategoryForm, ViewModel As TreeNode)

    Private _ViewModel As CategorySelectionViewModel

    ''' <summary>
    ''' Fills the tree with the root nodes and selects the node of the current category.
    ''' </summary>
    Public Property ViewModel As CategorySelectionViewModel Implements IForm(Of CategorySelectionViewModel).ViewModel
        Get
            Return _ViewModel
        End Get
        Set(value As CategorySelectionViewModel)
            _ViewModel = value
            CategoryTreeView.Nodes.Clear()
            CategoryTreeView.Nodes.AddRange(value.TreeNodeCollection.ToArray)
            CategoryTreeView.SelectedNode = value.SelectedTreeNode
            value.SelectedTreeNode?.EnsureVisible()
        End Set
    End Property

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                tsbOK.PerformClick()
            Case Keys.Escape
                tsbCancel.PerformClick()
        End Select
    End Sub

    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        RaiseEvent ConfirmClicked(Me)
    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        RaiseEvent CancelClicked(Me)
    End Sub

    Private Sub tsbFind_Click(sender As Object, e As EventArgs) Handles tsbFind.Click
        RaiseEvent FindClicked(Me)
    End Sub

    Private Sub CategoryTreeView_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles CategoryTreeView.AfterSelect
        RaiseEvent CategorySelected(Me, e.Node)
    End Sub

    Private Sub CategoryTreeView_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles CategoryTreeView.NodeMouseDoubleClick
        ' A double-click on a leaf picks it; on a branch it only opens or closes the branch.
        If e.Node.Nodes.Count = 0 Then tsbOK.PerformClick()
    End Sub

End Class
End Namespace
