' Relays input from a login window to outside listeners. Caller-supplied values are pushed into
' the text boxes through write-only properties. Box contents go out as change events once
' validation passes. Button and link clicks become events carrying only the form.
Namespace Forms
Public Class LoginForm
    ''' <summary>
    ''' Setting Text here does not by itself raise MailAddressChanged, because that event comes only
    ''' from Validated.
    ''' </summary>
    Public WriteOnly Property MailAddress As String
        Set(value As String)
            MailAddressTextBox.Text = value
        End Set
    End Property

    Public WriteOnly Property Password As String
        Set(value As String)
            PasswordTextBox.Text = value
        End Set
    End Property

    Public Event MailAddressChanged(ByVal Sender As LoginForm, ByVal Value As String)
    Public Event PasswordChanged(ByVal Sender As LoginForm, ByVal Value As String)
    Public Event LoginButtonClicked(ByVal Sender As LoginForm)
    Public Event SignInLinkClicked(ByVal Sender As LoginForm)

    Private Sub LoginButton_Click(sender As Object, e As EventArgs) Handles LoginButton.Click
        RaiseEvent LoginButtonClicked(Me)
    End Sub

    ''' <summary>
    ''' Validated fires after focus leaves the box and validation succeeds, so listeners see
    ''' finished edits, not each keystroke.
    ''' </summary>
    Private Sub MailAddressTextBox_Validated(sender As Object, e As EventArgs) Handles MailAddressTextBox.Validated
        RaiseEvent MailAddressChanged(Me, MailAddressTextBox.Text)
    End Sub

    Private Sub PasswordTextBox_Validated(sender As Object, e As EventArgs) Handles PasswordTextBox.Validated
        RaiseEvent PasswordChanged(Me, PasswordTextBox.Text)
    End Sub

    Private Sub SignInLink_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles SignInLink.LinkClicked
        RaiseEvent SignInLinkClicked(Me)
    End Sub
End Class
End Namespace
