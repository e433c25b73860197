Imports System.IO
Imports System.Net
Imports Ralvaro.Management.Api.Client
Imports WinFormToolkit

Namespace Global.Ralvaro.Version.Desktop

    ''' <summary>
    ''' Updates the installed program from the update service.
    ''' </summary>
    Public Module Common

        ''' <summary>
        ''' The program's folder: its version file, and the updater in its "installer" subfolder.
        ''' </summary>
        Friend Property Folder As String = Application.StartupPath

        ''' <summary>
        ''' Fetches the release that follows the program's version, downloads its archive and starts
        ''' the application updater on the archive and the program's folder. The updater stays in the
        ''' folder's "installer" subfolder, which it keeps, and replaces the rest once the program has
        ''' ended; Shutdown ends the program at once.
        ''' </summary>
        Public Sub StartUpdater(Shutdown As Boolean)
            Dim Current As New Ralvaro.Management.Api.Model.Version(1, 0)
            Try
                Dim Version As Version = New Reader().Read(Path.Combine(Folder, "version"))
                Current = New Ralvaro.Management.Api.Model.Version(CShort(Version.Major), CByte(Version.Minor))
            Catch e As Exception
            End Try

            Using Client As New ManagementClient(Global.Ralvaro.App.Desktop.My.Settings.ManagementUrl)
                Dim Release As Ralvaro.Management.Api.Model.Release = TaskRunner.Execute(Function() Client.GetReleaseAsync(Current).GetAwaiter().GetResult())

                If Release Is Nothing Then
                    MessageBox.Show("Aktualizace není k dispozici.", "Aktualizace", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If

                ' The archive lies outside the program's folder, which the updater empties.
                Dim Archive As String = Path.Combine(Path.GetTempPath(), String.Format("ralvaro_{0}.zip", Release.Version))
                TaskRunner.Execute("Stahování aktualizace", Sub()
                                                                 Using Web As New WebClient
                                                                     Web.DownloadFile(Release.URI, Archive)
                                                                 End Using
                                                             End Sub)

                Process.Start(Path.Combine(Folder, "installer", "RalvaroAppUpdate.exe"), String.Format("""{0}"" ""{1}""", Archive, Folder))
            End Using

            If Shutdown Then
                Application.Exit()
            End If
        End Sub

    End Module

End Namespace
