' Dialog for editing category parameter values: Add, Edit and Remove pass the Parameters list and
' shared Database to ListBoxHelper, and OK or Cancel closes it by setting DialogResult.
Imports Ralvaro.Platform.Database
Imports Ralvaro.App.Desktop.Helpers
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.Model

Namespace Forms.Category
Class SelectParameterForm

    ''' <summary>
    ''' Enter and Escape reuse the toolbar buttons' click handlers, so keys and mouse close the
    ''' dialog alike.
    ''' </summary>
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                tsbOK.PerformClick()
            Case Keys.Escape
                tsbCancel.PerformClick()
        End Select
    End Sub

    Private Sub tsbOK_Click(sender As System.Object, e As System.EventArgs) Handles tsbOK.Click
        ' Moving focus back one control makes the edited control lose focus, so its validation
        ' runs before DialogResult is set.
        ProcessTabKey(False)
        DialogResult = DialogResult.OK
    End Sub
    Private Sub tsbCancel_Click(sender As System.Object, e As System.EventArgs) Handles tsbCancel.Click
        ProcessTabKey(False)

        ' The dialog stays open when AcceptChanges returns False.
        If Common.AcceptChanges(Database) Then
            DialogResult = DialogResult.Cancel
        End If
    End Sub
    
    Private Sub TextBox_GotFocus(sender As Object, e As System.EventArgs) Handles txtTitle.GotFocus, txtTag.GotFocus
        ' sender is Object, so SelectAll is bound at run time.
        sender.SelectAll()
    End Sub

   
    Private Sub tsbAdd_Click(sender As System.Object, e As System.EventArgs) Handles tsbAdd.Click
        ListBoxHelper.AddForm("category_param_value", Parameters, Database)
    End Sub

    ''' <summary>
    ''' Double-clicking the list opens the same editor as Edit.
    ''' </summary>
    Private Sub tsbEdit_Click(sender As System.Object, e As System.EventArgs) Handles tsbEdit.Click, Parameters.DoubleClick
        ListBoxHelper.EditForm("category_param_value", Parameters, Database)
    End Sub


    Private Sub tsbRemove_Click(sender As System.Object, e As System.EventArgs) Handles tsbRemove.Click
        ListBoxHelper.Remove("category_param_value", Parameters, Database)
    End Sub
End Class
End Namespace
