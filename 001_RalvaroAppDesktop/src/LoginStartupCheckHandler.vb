' Decides at startup whether the application can reach its database and returns a
' StartupCheckResult. Execute first authenticates with the service when an email and password are
' saved. It then tries the saved connection settings, then fetches fresh settings from the
' service, and finally falls back to the sign-in or login dialogs. The two dialog methods can hand
' over to each other, so the user may switch between them until one succeeds or is closed.
Imports System.Data.Common
Imports Ralvaro.App.Desktop.Controllers.Form
Imports Ralvaro.App.Desktop.Models
Imports Ralvaro.App.Desktop.Service
Imports Ralvaro.Model
Imports Ralvaro.Service.Api.Model
Imports WinFormToolkit

Friend Class LoginStartupCheckHandler
    Implements IHandler(Of StartupCheckResult)

    Public Function Execute() As StartupCheckResult Implements IHandler(Of StartupCheckResult).Execute
        If HasAccountSetting() Then
            ' Blocks until authentication finishes, so the later GetPlatformAsync call always
            ' follows it.
            TaskRunner.Execute(Sub() ServiceClient.Instance.AuthenticateAsync(My.Settings.DBOnlineEmail, My.Settings.DBOnlinePassword).GetAwaiter.GetResult())
        End If

        If HasConnectionSetting() AndAlso TryConnect() Then
            Return New StartupCheckResult(True)
        ElseIf Not HasAccountSetting() Then
            Return ShowSignInForm()
        ElseIf HasAccountSetting() AndAlso TryGetConnectionSetting() AndAlso TryConnect() Then
            Return New StartupCheckResult(True)
            'není možné se připojit
        Else
            'pokud se nedaří připojit, nabídne aktualizaci připojení
            If HasConnectionSetting() AndAlso MessageBox.Show(My.Resources.ConnectionErrorMessage, "Chyba", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
                Return New StartupCheckResult(False)
            End If
            Return ShowLogInForm()
        End If
    End Function
    Private Function ShowSignInForm() As StartupCheckResult
        Using Controller As New SignInFormController()
            ' Any result other than LogIn or Success ends with a False result.
            Select Case Controller.ShowDialog()
                'přejde na přihlášení
                Case SingInFormControllerResult.LogIn
                    Return ShowLogInForm()
                Case SingInFormControllerResult.Success
                    Return New StartupCheckResult(True)
            End Select
        End Using
        Return New StartupCheckResult(False)
    End Function
    Private Function ShowLogInForm() As StartupCheckResult
        Using Controller As New LoginFormController()
            Select Case Controller.ShowDialog()
                'přejde na registraci
                Case LogInFormControllerResult.SignIn
                    ' Switching to sign-in nests another call, and its result is returned
                    ' unchanged.
                    Return ShowSignInForm()
                Case LogInFormControllerResult.Success
                    Return New StartupCheckResult(True)
            End Select
        End Using
        Return New StartupCheckResult(False)
    End Function
    '=================================================
    'pokusí se připojit
    Private Function TryConnect() As Boolean
        Try
            Using DB As New RalvaroContext
                DB.Ping()
            End Using
        Catch e As System.Data.DataException
            Return False
        Catch e As DbException
            Return False
        End Try
        Return True
    End Function
    '=================================================
    'zjistí nastavení účtu databáze
    Private Function HasAccountSetting() As Boolean
        Return Not String.IsNullOrWhiteSpace(My.Settings.DBOnlineEmail) AndAlso Not String.IsNullOrWhiteSpace(My.Settings.DBOnlinePassword)
    End Function
    'zjistí nastavení připojení databáze
    Private Function HasConnectionSetting() As Boolean
        ' DBPassword is not required for the settings to count as present.
        Return Not String.IsNullOrWhiteSpace(My.Settings.DBServer) AndAlso Not String.IsNullOrWhiteSpace(My.Settings.DBDatabase) AndAlso Not String.IsNullOrWhiteSpace(My.Settings.DBLogin)
    End Function
    'nastaví nastavení databáze
    Private Function TryGetConnectionSetting() As Boolean
        Dim Account As Account = TaskRunner.Execute(Function() ServiceClient.Instance.GetPlatformAsync.GetAwaiter.GetResult())
        ' Settings are overwritten and persisted only when the service returned an account.
        If Account IsNot Nothing Then
            My.Settings.DBServer = Account.Host
            My.Settings.DBDatabase = Account.Database
            My.Settings.DBLogin = Account.User
            My.Settings.DBPassword = Account.Password
            My.Settings.Save()
        End If
        Return Account IsNot Nothing
    End Function
    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class
