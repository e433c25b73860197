Imports Ralvaro.Platform.Database
Imports Ralvaro.Platform.Database.AccessLogExtensions
Imports Ralvaro.Platform.Integration.Aukro
Imports Ralvaro.Platform.Database.DeliveryMethodExtensions
Imports Ralvaro.Service.App.Common.Logging

Namespace Forms.Sell
Public Class DeliveryForm

    Private Sub Me_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Enter
                Me.tsbOK.PerformClick()
            Case System.Windows.Forms.Keys.Escape
                Me.tsbCancel.PerformClick()
        End Select
    End Sub

    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        ' Validating the name box makes the typed text reach the binding source before the
        ' dialog closes (it is the only stop, so Tab would not leave it).
        Me.ValidateChildren()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        Me.ProcessTabKey(False)
        ' The dialog stays open unless AcceptChanges returns True.
        If Common.AcceptChanges(Me.Database) Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub
End Class
End Namespace
