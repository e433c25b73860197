' Dialog handling where Enter and Escape press the OK and Cancel toolbar buttons, and each button
' moves focus back one control before closing so the focused field's validation runs first.
Namespace Forms.Shop.Aukro

Partial Public Class ShipmentUsageForm

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                tsbOK.PerformClick()
            Case Keys.Escape
                tsbCancel.PerformClick()
        End Select
    End Sub

    Private Sub tsbOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbOK.Click
        ProcessTabKey(False)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancel.Click
        ProcessTabKey(False)
        ' The dialog stays open unless Common.AcceptChanges returns True.
        If Common.AcceptChanges(Me.Database) Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub txtTitle_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Late-bound call on sender, so any control with SelectAll works.
        sender.SelectAll()
    End Sub

End Class

End Namespace
