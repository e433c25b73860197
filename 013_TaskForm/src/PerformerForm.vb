Imports System.Windows.Forms

Public Class PerformerForm

    Public Event CancelRequested()

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            RaiseEvent CancelRequested()
            e.Cancel = True
        End If
    End Sub
End Class
