' Windows Forms entry point that enables visual styles, reports unhandled UI-thread exceptions,
' adds TLS 1.2, starts a remote log session with a fresh id, registers the Entity Framework
' configuration, and then runs ApplicationHandler to completion. On return it logs the end, saves
' settings and flushes the logger.
Imports Ralvaro.Platform
Imports Ralvaro.Platform.Database
Imports System.Data.Entity
Imports System.Net
Imports System.Threading
Imports Loggify
Imports Logger = Loggify.Logger

Namespace My
    Partial Friend Class Application

        <STAThread>
        Public Shared Sub Main()
            ' This setup must run before any window is created, because
            ' SetCompatibleTextRenderingDefault throws once one exists.
            Windows.Forms.Application.EnableVisualStyles()
            Windows.Forms.Application.SetCompatibleTextRenderingDefault(False)
            AddHandler Windows.Forms.Application.ThreadException, AddressOf Application_ThreadException

            ' The Or keeps the protocols already enabled and adds TLS 1.2.
            ServicePointManager.SecurityProtocol = ServicePointManager.SecurityProtocol Or SecurityProtocolType.Tls12
            Logger.Url = New Uri(My.Settings.LoggifyUrl)
            Logger.Application = "Ralvaro"
            Logger.Session = Guid.NewGuid()
            Logger.LogEvent("Application.Start", EventLevel.Information, New With {.User = Environment.UserName, .Login = My.Settings.DBOnlineEmail, .Host = Environment.MachineName})

            ' Entity Framework requires this call before any context is used.
            DbConfiguration.SetConfiguration(New ContextConfiguration)
            Using handler As New ApplicationHandler
                handler.Execute()
            End Using

            Logger.LogEvent("Application.End", EventLevel.Information)
            My.Settings.Save()
            Logger.Flush()
        End Sub

        Private Shared Sub Application_ThreadException(sender As Object, e As ThreadExceptionEventArgs)
            Logger.LogException(e.Exception)
            MessageBox.Show(e.Exception.Message, e.Exception.GetType.FullName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub
    End Class
End Namespace
