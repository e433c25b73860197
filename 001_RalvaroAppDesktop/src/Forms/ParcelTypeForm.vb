Imports Ralvaro.App.Desktop.ViewModels

Namespace Forms
Friend Class ParcelTypeForm
    Implements IForm(Of ComboBoxItemViewModel)

    Public Event TitleChanged(ByVal Sender As ParcelTypeForm, ByVal Value As String)

    Public Property ViewModel As ComboBoxItemViewModel Implements IForm(Of ComboBoxItemViewModel).ViewModel
    Private Sub tsbOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbOK.Click
        ' Validating the text box fires its Validated event, so TitleChanged reports the last
        ' edit before the dialog closes (the text box is the only stop, so Tab would not leave it).
        Me.ValidateChildren()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Works only because KeyPreview is on; otherwise the focused text box would get these keys
    ''' first.
    ''' </summary>
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                tsbOK.PerformClick()
            Case Keys.Escape
                tsbCancel.PerformClick()
        End Select
    End Sub

    ''' <summary>
    ''' ViewModel must be set before the form is shown.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        With ViewModel
            TitleTextBox.Text = .Value
        End With
    End Sub


    Private Sub TitleTextBox_Validated(sender As Object, e As EventArgs) Handles TitleTextBox.Validated
        RaiseEvent TitleChanged(Me, TitleTextBox.Text)
    End Sub
End Class
End Namespace
