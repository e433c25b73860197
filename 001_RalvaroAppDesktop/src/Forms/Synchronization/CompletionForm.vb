' Shows the synchronization completion dialog, where Escape presses the OK button. The overview
' button raises OverviewRequest for the caller to handle, and the view model decides at load time
' whether that button is enabled.
Imports Ralvaro.App.Desktop.ViewModels.Synchronization

Namespace Forms.Synchronization
Friend Class CompletionForm

    Public Event OverviewRequest()

    Public Property ViewModel As CompletionViewModel

    Public Sub New()

        InitializeComponent()

    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.Escape
                OkButton.PerformClick()
        End Select

    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' ViewModel is read here, so it must be assigned before the form loads.
        OverviewButton.Enabled = ViewModel.OverviewButtonEnabled

    End Sub

    Private Sub OverviewButton_Click(sender As Object, e As EventArgs) Handles OverviewButton.Click

        RaiseEvent OverviewRequest()

    End Sub

End Class
End Namespace
