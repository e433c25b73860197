' Startup check that stops the application when the database requires a newer program version.
' Execute reads the database version through a connection string built from the stored setting,
' reads the program version from a version file, and compares the two. If the database is newer,
' it offers to start the updater and fails the check whatever the answer; otherwise the check
' passes.
Imports WinFormToolkit
Imports Ralvaro.Version
Imports Ralvaro.Version.Desktop

Class UpdateStartupCheckHandler
    Implements IHandler(Of StartupCheckResult)

    Public Function Execute() As StartupCheckResult Implements IHandler(Of StartupCheckResult).Execute
        Dim Setting As Ralvaro.Database.Setting = Database.SettingProvider.GetSetting()
        Dim DatabaseVersion As Ralvaro.Version.Version = GetDatabaseVersion(Setting)
        Dim ProgramVersion As Ralvaro.Version.Version = GetProgramVersion()
        If (DatabaseVersion > ProgramVersion) Then
            If (MessageBox.Show("Je vyžadována aktualizace aplikace Ralvaro. Přejete si nyní Ralvaro aktualizovat?", "Nutná aktualizace", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes) Then
                Ralvaro.Version.Desktop.Common.StartUpdater(True)
            End If
            Return New StartupCheckResult(False)
        Else
            Return New StartupCheckResult(True)
        End If
    End Function

    Private Function GetProgramVersion() As Ralvaro.Version.Version
        Dim Version As Ralvaro.Version.Version = Nothing
        Dim Reader As New Reader()
        ' Tries the startup folder first and then the Program Files (x86) install path; the first
        ' file that reads without throwing wins.
        For Each Path As String In {Application.StartupPath + "\version", Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) + "\Ralvaro\version"}
            Try
                Version = Reader.Read(Path)
            Catch e As Exception
                Continue For
            End Try
            Exit For
        Next
        ' With no readable file, version 1.0 is assumed, so any database version above 1.0 fails
        ' the check.
        If Version Is Nothing Then
            Version = New Ralvaro.Version.Version(1, 0)
        End If
        Return Version
    End Function

    Private Function GetDatabaseVersion(ByVal Setting As Ralvaro.Database.Setting) As Ralvaro.Version.Version
        Dim Reader As New Ralvaro.Database.Version.Reader()
        Return Reader.Read(Setting.GetConnectionString(300))
    End Function

    Public Sub Dispose() Implements IHandler(Of StartupCheckResult).Dispose
    End Sub

End Class
