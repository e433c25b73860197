' Shows a dialog filled from the assigned view model when the form loads, so the view model must
' be set before the form is shown. Escape confirms, and protocol button clicks are passed to the
' caller as an event.
Imports Ralvaro.App.Desktop.ViewModels

Namespace Forms
Friend Class ConfirmationDialogForm
    Implements IForm(Of ConfirmationDialogViewModel)

    Public Event ProtocolButtonClicked(Sender As ConfirmationDialogForm, e As EventArgs)

    Public Property ViewModel As ConfirmationDialogViewModel Implements IForm(Of ConfirmationDialogViewModel).ViewModel

    Public Sub New()

        InitializeComponent()

    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.Escape
                ' Escape goes through the confirm button's click, so it behaves exactly like
                ' confirming.
                ConfirmButton.PerformClick()
        End Select

    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

        PictureBox1.Image = ViewModel.Icon.ToBitmap()
        Me.Text = ViewModel.Caption
        MessageLabel.Text = ViewModel.Message
        ' While this is disabled, the protocol button cannot raise ProtocolButtonClicked.
        ProtocolButton.Enabled = ViewModel.ProtocolButtonEnabled

    End Sub

    Private Sub ProtocolButton_Click(sender As Object, e As EventArgs) Handles ProtocolButton.Click

        RaiseEvent ProtocolButtonClicked(Me, e)

    End Sub

End Class
End Namespace
