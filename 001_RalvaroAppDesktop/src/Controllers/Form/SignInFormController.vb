' Runs the account sign-up dialog. Name and phone are kept in private properties, while email and
' password are written straight into user settings as they are typed. The sign-in button registers
' the account through the service API and, on success, saves the returned database connection
' details. ShowDialog then reports LogIn if the log-in link closed the dialog, Success if a
' registration did, and Cancel otherwise.
Imports System.Text.RegularExpressions
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.Service.Api.Client
Imports WinFormToolkit

Namespace Controllers.Form

    Friend Class SignInFormController
        Implements IFormController(Of SingInFormControllerResult), IDisposable

        ''' <summary>
        ''' These values only live for the duration of the dialog. They are read when
        ''' RegisterAccount is called.
        ''' </summary>
        Private Property CustomerName As String
        Private Property PhoneNumber As String
        Private Property LogInRequested As Boolean

        Public Function ShowDialog() As SingInFormControllerResult Implements IFormController(Of SingInFormControllerResult).ShowDialog
            Dim ViewForm = New SignInForm
            AddHandler ViewForm.CustomerNameChanged, Sub(s, v) CustomerName = v
            AddHandler ViewForm.PhoneNumberChanged, Sub(s, v) PhoneNumber = v
            ' The email and password settings change in memory only. They are persisted by the
            ' Save after a successful registration.
            AddHandler ViewForm.MailAddressChanged, Sub(s, v) My.Settings.DBOnlineEmail = v
            AddHandler ViewForm.PasswordChanged, Sub(s, v) My.Settings.DBOnlinePassword = v
            AddHandler ViewForm.SignInButtonClicked, AddressOf Form_SignInButtonClicked
            AddHandler ViewForm.LogInLinkClicked, AddressOf Form_LogInLinkClicked
            ' Both the link and a successful registration close the dialog with OK, and
            ' LogInRequested tells them apart.
            If ViewForm.ShowDialog = DialogResult.OK Then
                Return If(LogInRequested, SingInFormControllerResult.LogIn, SingInFormControllerResult.Success)
            Else
                Return SingInFormControllerResult.Cancel
            End If
        End Function

        Private Sub Form_LogInLinkClicked(Sender As SignInForm)
            LogInRequested = True
            ' Setting DialogResult on a modal form closes it.
            Sender.DialogResult = DialogResult.OK
        End Sub

        Private Sub Form_SignInButtonClicked(Sender As SignInForm)
            ' A new client is created and disposed on every click.
            Using Client = New ServiceClient(My.Settings.ServiceUrl)
                Try
                    ' The request sends the name, the stored email, the stored password and the
                    ' phone.
                    Dim Account = TaskRunner.Execute(Client.RegisterAccount(New Ralvaro.Service.Api.Model.AccountRegisterRequest(CustomerName, My.Settings.DBOnlineEmail, My.Settings.DBOnlinePassword, PhoneNumber)))
                    ' A Nothing account leaves the dialog open and changes no database settings.
                    If Not Account Is Nothing Then
                        My.Settings.DBServer = Account.Host
                        My.Settings.DBLogin = Account.User
                        My.Settings.DBPassword = Account.Password
                        My.Settings.DBDatabase = Account.Database
                        My.Settings.Save()
                        ' OK is set only after Save, so a Success result means the database login
                        ' is already stored.
                        Sender.DialogResult = DialogResult.OK
                    End If
                Catch ex As InvalidRequestException
                    ' Only the "Name … is already taken." rejection becomes an error message, and
                    ' the dialog stays open for another try.
                    If Regex.IsMatch(ex.Message, "^Name .* is already taken\.$") Then
                        MessageBox.Show($"Uživatel s e-mailovou adresou {My.Settings.DBOnlineEmail} již existuje. Kontaktujte prosím podporu na info@podpora.example pro obnovu hesla.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        ' Any other InvalidRequestException is rethrown with its stack intact, and
                        ' exceptions of other types are not caught here.
                        Throw
                    End If
                End Try
            End Using
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose

        End Sub

    End Class

End Namespace
