Imports System.Windows.Forms

Public Class PerformerForm

    Public Event CancelRequested()

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Mono reports every close as UserClosing; a close by code has set DialogResult or hidden the form.
        If e.CloseReason = CloseReason.UserClosing AndAlso DialogResult = DialogResult.None AndAlso Visible Then
            RaiseEvent CancelRequested()
            e.Cancel = True
        End If
    End Sub
End Class
