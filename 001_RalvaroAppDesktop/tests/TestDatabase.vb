Imports System.Data.Entity
Imports Ralvaro.App.Desktop

''' <summary>
''' Points the program's settings at the test database (RALVARO_DB_NAME, else ralvaro_platform on
''' this machine) and registers its EF configuration once, as the program's Main does.
''' </summary>
Module TestDatabase

    Private Configured As Boolean

    Public Sub Use()
        If Not Configured Then
            DbConfiguration.SetConfiguration(New ContextConfiguration)
            Configured = True
        End If
        Settings.DBServer = "127.0.0.1"
        Settings.DBDatabase = If(Environment.GetEnvironmentVariable("RALVARO_DB_NAME"), "ralvaro_platform")
        Settings.DBOnlineEmail = String.Empty
        ' The last dialog folder is saved with the settings (shared by every run) and the XML import
        ' leaves the temp folder there: a dialog in that crowded folder fails to draw (X BadAlloc).
        Settings.FileDialogPath = String.Empty
    End Sub

    Public ReadOnly Property Settings As Global.Ralvaro.App.Desktop.My.MySettings
        Get
            Return Global.Ralvaro.App.Desktop.My.MySettings.Default
        End Get
    End Property

    ''' <summary>
    ''' Runs Action, which shows a modal window; each window that opens is noted by its type name
    ''' and closed, after Inspect has looked at it. Windows open before (one a failed test left open)
    ''' are not the Action's. A task's wait window closes itself when its work ends (closed earlier,
    ''' the work's end, with its error message, came up in a later test).
    ''' </summary>
    Public Function CloseWindows(Action As Action, Optional Inspect As Action(Of Form) = Nothing) As List(Of String)
        Dim Seen As New List(Of String)
        Dim Before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        Using Timer As New Timer With {.Interval = 300}
            AddHandler Timer.Tick, Sub()
                                       For Each Window As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) Not Before.Contains(x) AndAlso x.GetType().Name <> "PerformerForm").ToList()
                                           Seen.Add(Window.GetType().Name)
                                           Inspect?.Invoke(Window)
                                           Window.Close()
                                       Next
                                   End Sub
            Timer.Start()
            Action.Invoke()
        End Using
        Return Seen
    End Function

    ''' <summary>
    ''' Mono's file dialogs without a folder of their own open in the folder the last one saved in,
    ''' which Mono keeps for all the user's processes (~/.mono/mwf_config); where that folder is gone
    ''' (a test's deleted temp folder) they open in a missing Desktop folder and refuse to save. The
    ''' next such dialog opens in Folder (where given); the result is the folder they opened in before.
    ''' </summary>
    Public Function OpenFileDialogsIn(Folder As String) As String
        Dim Config = GetType(Form).Assembly.GetType("System.Windows.Forms.MWFConfig")
        OpenFileDialogsIn = Config.GetMethod("GetValue").Invoke(Nothing, {"FileDialog", "LastFolder"})
        If Folder IsNot Nothing Then Config.GetMethod("SetValue").Invoke(Nothing, {"FileDialog", "LastFolder", Folder})
    End Function

End Module
