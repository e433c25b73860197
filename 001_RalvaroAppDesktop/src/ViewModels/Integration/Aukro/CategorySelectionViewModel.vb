' Holds a collection of tree nodes and the node currently selected.
Namespace ViewModels.Integration.Aukro
Public Class CategorySelectionViewModel
    Public Property TreeNodeCollection As IEnumerable(Of TreeNode)
    Public Property SelectedTreeNode As TreeNode
End Class
End Namespace
