' Opens a named help page in the system's default browser, or shows the full address in an error
' box if the browser cannot be launched.
Imports System.Windows.Forms

Public Class Help

    Public Shared Sub Show(ByVal PageName As String)
        Dim linkTarget As String = "http://help.vendor.example/?page=" & PageName
        Try
            Process.Start(linkTarget)
        Catch ex As Exception
            MessageBox.Show("Nelze spustit internetový prohlížeč. Přejděte prosím ručně na stránku : " & linkTarget, "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
