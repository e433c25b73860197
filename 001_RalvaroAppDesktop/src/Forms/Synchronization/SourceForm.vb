' Dialog where the user ticks items grouped under section headings. On load, it builds a two-level
' tree from the ViewModel, which must be assigned before the form loads. OK copies each item
' node's check state back to its item view model and closes the dialog with OK, while Cancel
' closes it with the items unchanged.
Namespace Forms.Synchronization
Friend Class SourceForm

    Public ViewModel As ViewModels.Synchronization.SourceViewModel

#Region "TreeView"

    Private Sub LoadView()
        With Me.ViewModel

            For Each S As ViewModels.Synchronization.SourceSectionViewModel In .SectionList

                Dim Node As New TreeNode(S.Title)

                For Each I As ViewModels.Synchronization.SourceItemViewModel In S.ItemList
                    ' The Tag keeps a reference to the item view model, so SaveView can write the
                    ' result back without searching.
                    Node.Nodes.Add(New TreeNode(I.Title) With {.Checked = I.Checked, .Tag = I})
                Next

                ' The section's check state is computed only after its children are added, because
                ' it depends on them.
                Node.Checked = TreeView.HasAllChildChecked(Node)

                TreeView.Nodes.Add(Node)
            Next

            Me.TreeView.ExpandAll()

        End With
    End Sub

    Private Sub SaveView()
        With Me.ViewModel

            ' Only second-level nodes carry a Tag, so a section node's own check state is never
            ' saved.
            For Each S As TreeNode In Me.TreeView.Nodes
                For Each I As TreeNode In S.Nodes
                    CType(I.Tag, ViewModels.Synchronization.SourceItemViewModel).Checked = I.Checked
                Next
            Next

        End With
    End Sub

#End Region

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.LoadView()
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.tsbOK.PerformClick()
            Case Keys.Escape
                Me.tsbCancel.PerformClick()
        End Select
    End Sub

    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        Me.SaveView()
        ' Assigning DialogResult closes a modally shown form and returns this value to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
End Namespace
