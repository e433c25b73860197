Imports Ralvaro.App.Desktop.Forms
Imports WinFormToolkit

Namespace Controllers.Form
''' <summary>
''' Shows the login dialog and reports one of three outcomes, and does not keep a form or any other
''' resource of its own. On successful authentication it stores the platform connection details in
''' settings.
''' </summary>
Friend Class LoginFormController
    Implements IFormController(Of LogInFormControllerResult)
    Implements IDisposable

    ''' <summary>
    ''' Both the sign-in link and a successful login close the form with OK, so this flag is the
    ''' only way to tell the two results apart.
    ''' </summary>
    Private Property SignInRequested As Boolean

    Public Function ShowDialog() As LogInFormControllerResult Implements IFormController(Of LogInFormControllerResult).ShowDialog
        Using Form As New LoginForm()
            ' The fields are prefilled from settings. The change handlers write every edit back to
            ' settings, and the login handler reads the credentials from there rather than from
            ' the form.
            Form.MailAddress = My.Settings.DBOnlineEmail
            Form.Password = My.Settings.DBOnlinePassword

            AddHandler Form.MailAddressChanged, AddressOf Form_MailAddressChanged
            AddHandler Form.PasswordChanged, AddressOf Form_PasswordChanged
            AddHandler Form.LoginButtonClicked, AddressOf Form_LoginButtonClicked

            AddHandler Form.SignInLinkClicked, AddressOf Form_SignInLinkClicked

            If Form.ShowDialog() = DialogResult.OK Then
                Return If(SignInRequested, LogInFormControllerResult.SignIn, LogInFormControllerResult.Success)
            End If
        End Using

        ' Reached whenever the dialog closes with anything other than OK.
        Return LogInFormControllerResult.Cancel
    End Function

    Private Sub Form_SignInLinkClicked(Sender As LoginForm)
        SignInRequested = True
        Sender.DialogResult = DialogResult.OK
    End Sub

    Private Sub Form_MailAddressChanged(Sender As LoginForm, Value As String)
        My.Settings.DBOnlineEmail = Value
    End Sub

    Private Sub Form_PasswordChanged(Sender As LoginForm, Value As String)
        My.Settings.DBOnlinePassword = Value
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose

    End Sub

    ''' <summary>
    ''' Async Sub keeps the dialog open while authentication is awaited. If authentication succeeds
    ''' but no account is returned, the form stays open and shows no message.
    ''' </summary>
    Private Async Sub Form_LoginButtonClicked(Sender As LoginForm)
        If Await Service.ServiceClient.Instance.AuthenticateAsync(My.Settings.DBOnlineEmail, My.Settings.DBOnlinePassword) Then
            Dim Account As Ralvaro.Service.Api.Model.Account = Await Service.ServiceClient.Instance.GetPlatformAsync

            If Account IsNot Nothing Then
                ' The database connection settings are replaced with the account's values and
                ' saved. This also persists the e-mail and password changed through the form.
                My.Settings.DBServer = Account.Host
                My.Settings.DBDatabase = Account.Database
                My.Settings.DBLogin = Account.User
                My.Settings.DBPassword = Account.Password
                My.Settings.Save()

                Sender.DialogResult = DialogResult.OK
            End If
        Else
            MessageBox.Show("Přihlášení se nezdařilo. Zkontrolujte prosím správnost e-mailové adresy a hesla.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
End Class
End Namespace
