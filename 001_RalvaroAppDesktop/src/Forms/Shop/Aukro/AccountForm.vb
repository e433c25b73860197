Namespace Forms.Shop.Aukro
''' <summary>
''' Edits an Aukro seller account: the login the listings are made with and what it is used for.
''' </summary>
Friend Class AccountForm

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                tsbOK.PerformClick()
            Case Keys.Escape
                tsbCancel.PerformClick()
        End Select
    End Sub

    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        ' Moving focus lets the focused box write its value before the dialog closes.
        ProcessTabKey(False)
        DialogResult = DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        ProcessTabKey(False)
        If Common.AcceptChanges(Database) Then DialogResult = DialogResult.Cancel
    End Sub

End Class
End Namespace
