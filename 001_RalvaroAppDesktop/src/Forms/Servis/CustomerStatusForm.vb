' Edits a customer status record in a dialog. Enter and Escape trigger the OK and Cancel buttons,
' which commit the focused control's pending edit before closing. A color picker writes the chosen
' color to the bound record.
Namespace Forms.Servis
Public Class CustomerStatusForm
    Private StateNextBS As New BindingSource()

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                tsbOK.PerformClick()

            Case Keys.Escape
                tsbCancel.PerformClick()
        End Select

    End Sub

    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        ' Moving focus validates the current control, so its edited value reaches the binding
        ' before the dialog closes.
        ProcessTabKey(False)
        DialogResult = DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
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
            CType(DataSource, Ralvaro.Model.ServisCustomerStatus).ColorRgb = dlg.Color
            ' ReadValue re-reads ColorRgb from the record so the swatch shows the new color at
            ' once.
            pColor.DataBindings("BackColor").ReadValue()
        End If
        End Using

    End Sub

End Class
End Namespace
