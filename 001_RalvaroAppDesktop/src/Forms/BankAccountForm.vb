' Dialog form where Enter and Escape press the OK and Cancel toolbar buttons, and picking the
' second schema reveals the token field with its help link.
Namespace Forms
Partial Friend Class BankAccountForm
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                tsbOK.PerformClick()
            Case Keys.Escape
                tsbCancel.PerformClick()
        End Select
    End Sub

    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        ' Moving focus backward commits the edit in the focused control before the dialog result
        ' closes the form.
        ProcessTabKey(False)
        DialogResult = DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        ProcessTabKey(False)
        ' Cancel closes the dialog only when AcceptChanges returns True; otherwise the form stays
        ' open.
        If AcceptChanges(Database) Then
            DialogResult = DialogResult.Cancel
        End If
    End Sub

    Private Sub cbSchema_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbSchema.SelectedIndexChanged
        lblFioToken.Visible = False
        txtFioToken.Visible = False
        Help.Visible = False
        ' Only index 1 shows these controls; every other choice leaves them hidden.
        If cbSchema.SelectedIndex = 1 Then
            lblFioToken.Visible = True
            txtFioToken.Visible = True
            Help.Visible = True
        End If
    End Sub

    Private Sub Help_Click(sender As Object, e As EventArgs) Handles Help.Click
        App.Desktop.Help.Show("bank-import-fio")
    End Sub
End Class
End Namespace
