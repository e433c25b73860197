' Dialog for editing a parameter value bound to txtName. Return triggers OK and Escape triggers
' Cancel, and both buttons first write the text box value into its bound source.
Option Strict On
Imports Ralvaro.App.Extension
Class frmParameterValue
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Return
                tsbOK.PerformClick()
            Case Keys.Escape
                tsbCancel.PerformClick()
        End Select
    End Sub

    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        Me.txtName.DataBindings.Item("Text").WriteValue()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        Me.txtName.DataBindings.Item("Text").WriteValue()
        ' Cancel closes the dialog only when Common.AcceptChanges returns True for Me.Database;
        ' otherwise the dialog stays open.
        If Common.AcceptChanges(Me.Database) Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub
End Class
