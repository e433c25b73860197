' A TreeView that keeps check boxes consistent: when the user checks or unchecks a node, all of
' its descendants follow it, and then each ancestor becomes checked only if all of its children
' are.
Namespace Controls

Friend Class CheckedTreeView
	Inherits TreeView

    ''' <summary>
    ''' A node with no children returns True, because the loop never runs.
    ''' </summary>
    Public Function HasAllChildChecked(ByVal Node As TreeNode) As Boolean

        For Each ChildNode As TreeNode In Node.Nodes
            If ChildNode.Checked = False Then
                Return False
            End If
        Next

        Return True
    End Function

    Private Sub Me_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Me.AfterCheck

        ' Code-set Checked values raise AfterCheck with Action Unknown; skipping those stops
        ' re-entry, so each ancestor is updated here in turn.
        If e.Action <> TreeViewAction.Unknown Then
            If e.Node.Nodes.Count > 0 Then
                CheckAllChildNodes(e.Node, e.Node.Checked)
            End If

            Dim Ancestor As TreeNode = e.Node.Parent
            Do While Ancestor IsNot Nothing
                ' Walking upward in order matters: a grandparent reads the parent's newly set
                ' value.
                Ancestor.Checked = HasAllChildChecked(Ancestor)
                Ancestor = Ancestor.Parent
            Loop
        End If

    End Sub

    Private Sub CheckAllChildNodes(ByVal Node As TreeNode, ByVal Checked As Boolean)
        For Each ChildNode As TreeNode In Node.Nodes
            ' This code-set change raises AfterCheck with Action Unknown, which the handler
            ' ignores, so only this recursion reaches deeper levels.
            ChildNode.Checked = Checked
            If ChildNode.Nodes.Count > 0 Then
               CheckAllChildNodes(ChildNode, Checked)
            End If
        Next
    End Sub
End Class

End Namespace
