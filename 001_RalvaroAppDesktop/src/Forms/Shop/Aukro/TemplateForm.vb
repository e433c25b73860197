Imports System.IO
Imports System.Text

Namespace Forms.Shop.Aukro
Public Class TemplateForm

    Private WithEvents SaveTimer As New Windows.Forms.Timer

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter inside the editor should insert a line break, not confirm the dialog.
                If Not txtContent.Focused Then
                    tsbOK.PerformClick()
                End If
            Case Keys.Escape
                tsbCancel.PerformClick()
        End Select
    End Sub

    Private Sub tsbOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbOK.Click
        ' Moving focus backward makes the focused control lose focus, raising its leave and
        ' validation events before the dialog result is set.
        ProcessTabKey(False)
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancel.Click
        ProcessTabKey(False)
        ' The dialog stays open unless Common.AcceptChanges(Database) returns True.
        If Common.AcceptChanges(Database) Then DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub tsbView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbView.Click
        Try
            ' CreateDirectory does nothing when the folder already exists, so it can run on every
            ' preview.
            Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Ralvaro\tmp")

            IO.File.WriteAllText(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Ralvaro\tmp\aukro_template_view.html", txtContent.Text, Encoding.Default)

            ' Process.Start on a file path opens it with the application associated with its
            ' extension.
            Process.Start(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Ralvaro\tmp\aukro_template_view.html")

        Catch ex As Exception
            ' Any failure to create, write or open the file ends up here.
            MessageBox.Show("Nelze otevřít soubor s náhledem.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub tsbHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbHelp.Click
        Help.Show("template-create")
    End Sub

    Private Sub txtContent_KeyDown(sender As Object, e As KeyEventArgs) Handles txtContent.KeyDown
        ' SuppressKeyPress keeps the keystroke from reaching the editor after the text is
        ' selected.
        If e.Control And e.KeyCode = Keys.A Then
            txtContent.SelectAll()
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtContent_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtContent.KeyPress
        If e.KeyChar = Convert.ToChar(1) Then
            DirectCast(sender, TextBox).SelectAll()
            e.Handled = True
            Exit Sub
        End If
    End Sub

    Private Sub txtContent_TextChanged(sender As Object, e As FastColoredTextBoxNS.TextChangedEventArgs) Handles txtContent.TextChanged
        ' Stop followed by Start resets the countdown, so with typing every 500 ms the save waits
        ' until a full one-second pause.
        SaveTimer.Stop()
        SaveTimer.Interval = 1000
        SaveTimer.Start()
    End Sub

    Private Sub SaveTimer_Tick(sender As Object, e As System.EventArgs) Handles SaveTimer.Tick
        ' Stopping makes each tick one-shot, so one pause in typing gives one save.
        SaveTimer.Stop()
        SaveTemplate()
    End Sub

    Private Sub SaveTemplate()
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Ralvaro\tmp")

        ' Uses the same path and encoding as the preview.
        IO.File.WriteAllText(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Ralvaro\tmp\aukro_template_view.html", txtContent.Text, Encoding.Default)
    End Sub

End Class
End Namespace
