' Relays sign-in screen input to outside listeners as events that carry the form itself and, for
' text fields, the field's current text. The form stores nothing and decides nothing, so a
' subscriber must keep the values and act on the button and link events.
Namespace Forms
Public Class SignInForm

    Public Event SignInButtonClicked(Sender As SignInForm)
    Private Sub SignInButton_Click(sender As Object, e As EventArgs) Handles SignInButton.Click
        RaiseEvent SignInButtonClicked(Me)
    End Sub

    Public Event MailAddressChanged(Sender As SignInForm, Value As String)
    ''' <summary>
    ''' Raised on Validated rather than TextChanged, so the value arrives only once focus leaves the
    ''' box and validation passes, not on every keystroke.
    ''' </summary>
    Private Sub MailAddressTextBox_Validated(sender As Object, e As EventArgs) Handles MailAddressTextBox.Validated
        RaiseEvent MailAddressChanged(Me, MailAddressTextBox.Text)
    End Sub

    Public Event PasswordChanged(Sender As SignInForm, Value As String)
    Private Sub PasswordTextBox_Validated(sender As Object, e As EventArgs) Handles PasswordTextBox.Validated
        RaiseEvent PasswordChanged(Me, PasswordTextBox.Text)
    End Sub

    Public Event LogInLinkClicked(Sender As SignInForm)
    Private Sub LogInLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LogInLink.LinkClicked
        RaiseEvent LogInLinkClicked(Me)
    End Sub


    Public Event CustomerNameChanged(Sender As SignInForm, Value As String)
    Private Sub CustomerNameTextBox_Validated(sender As Object, e As EventArgs) Handles CustomerNameTextBox.Validated
        RaiseEvent CustomerNameChanged(Me, CustomerNameTextBox.Text)
    End Sub

    Public Event PhoneNumberChanged(Sender As SignInForm, Value As String)
    Private Sub PhoneNumberTextBox_Validated(sender As Object, e As EventArgs) Handles PhoneNumberTextBox.Validated
        ' The phone text is passed unparsed, exactly as typed.
        RaiseEvent PhoneNumberChanged(Me, PhoneNumberTextBox.Text)
    End Sub
End Class
End Namespace
