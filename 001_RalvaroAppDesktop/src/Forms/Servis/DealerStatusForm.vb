' Edits a dealer status record in a dialog built like the customer status one. Keyboard shortcuts
' click the toolbar buttons, and each button commits the focused edit first. The color button
' updates the record's ColorRgb.
Namespace Forms.Servis
Public Class DealerStatusForm

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                tsbOK.PerformClick()

            Case Keys.Escape
                tsbCancel.PerformClick()
        End Select

    End Sub

    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        ProcessTabKey(False)
        DialogResult = DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        ' The pending edit is pushed into the binding before Common.AcceptChanges(Database) runs,
        ' and the form closes only if that call returns True.
        ProcessTabKey(False)

        If Common.AcceptChanges(Database) Then
            DialogResult = DialogResult.Cancel
        End If
    End Sub

    Private Sub cmdColorChoose_Click(sender As Object, e As EventArgs) Handles cmdColorChoose.Click
        Using dlg As New ColorDialog()
        dlg.AllowFullOpen = False
        dlg.SolidColorOnly = True

        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            CType(DataSource, Ralvaro.Model.ServisDealerStatus).ColorRgb = dlg.Color
            pColor.DataBindings("BackColor").ReadValue()
        End If
        End Using

    End Sub

End Class
End Namespace
