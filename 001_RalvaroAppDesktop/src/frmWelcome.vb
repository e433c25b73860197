' First-run welcome dialog offering to load example data, with the choice returned through
' DialogResult. Yes runs the example-loading task and then clears the first-startup setting, No
' only clears the setting, and Later closes without touching it, so the setting stays on.
Imports System.Windows.Forms
Imports WinFormToolkit
Imports Ralvaro.Platform.Database

Friend Class frmWelcome

    ''' <summary>
    ''' If no browser can be launched, the manual's address is shown so the user can open it by
    ''' hand.
    ''' </summary>
    Private Sub linkManual_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkManual.LinkClicked
        Dim linkTarget As String = "http://www.vendor.example/?page=manual"
        Try
            Process.Start(linkTarget)
        Catch ex As Exception
            MessageBox.Show("Nelze spustit internetový prohlížeč. Přejděte prosím ručně na stránku : " & linkTarget, "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdYes_Click(sender As System.Object, e As System.EventArgs) Handles cmdYes.Click
        ' The example-loading task is run before the first-startup setting is cleared.
        TaskRunner.Execute(New Tasks.Database.LoadExampleTask(Database.SettingProvider.GetSetting()))
        Using db As New RalvaroContext
            Setting.SetFirstStartup(False, db)
        End Using
        Me.DialogResult = DialogResult.Yes
    End Sub

    Private Sub cmdNo_Click(sender As System.Object, e As System.EventArgs) Handles cmdNo.Click
        Using db As New RalvaroContext
            Setting.SetFirstStartup(False, db)
        End Using
        Me.DialogResult = DialogResult.No
    End Sub

    Private Sub cmdLater_Click(sender As System.Object, e As System.EventArgs) Handles cmdLater.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub


    Private Sub frmWelcome_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' Gives the Yes button initial focus.
        cmdYes.Select()
    End Sub
End Class
