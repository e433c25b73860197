Namespace Controls

Friend Class CheckedTreeView
	Inherits TreeView

    Public Function HasAllChildChecked(ByVal Node As TreeNode) As Boolean

        For Each oNd As TreeNode In Node.Nodes
            If oNd.Checked = False Then
                Return False
            End If
        Next

        ' A node with no children counts as all checked.
        Return True
    End Function

    Private Sub Me_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Me.AfterCheck

        ' Code-set Checked values raise AfterCheck with Action Unknown; skipping those stops
        ' re-entry, so a parent updated here never updates its own parent.
        If e.Action <> TreeViewAction.Unknown Then
            If e.Node.Nodes.Count > 0 Then
                CheckAllChildNodes(e.Node, e.Node.Checked)
            End If

            If e.Node.Parent IsNot Nothing Then
                e.Node.Parent.Checked = HasAllChildChecked(e.Node.Parent)
            End If
        End If

    End Sub

    Private Sub CheckAllChildNodes(ByVal Node As TreeNode, ByVal Checked As Boolean)
        For Each oNd As TreeNode In Node.Nodes
            oNd.Checked = Checked
            If oNd.Nodes.Count > 0 Then
               CheckAllChildNodes(oNd, Checked)
            End If
        Next
    End Sub
End Class

End Namespace
