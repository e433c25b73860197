' A parcel toolbar that turns each button click into its own public event, passing on the click's
' EventArgs, so the hosting form decides what each action does. At construction it reads the first
' Setting row and shows the Czech Post button only when a Czech Post integration configuration is
' present.
Imports Ralvaro.Platform.Database
Namespace Controls.ToolBars
Friend Class ParcelToolBar

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Using ctx As RalvaroContext = New RalvaroContext()
            ' First() throws on an empty sequence, so constructing the toolbar needs at least one
            ' Setting row.
            Dim currentSetting As Setting = ctx.Setting.First()

            ' Visibility is decided once here, and later configuration changes need a new toolbar.
            Me.CzechPostButton.Visible = (Not currentSetting.IntegrationCzechPostConfiguration Is Nothing)
        End Using
    End Sub

    Public Event CreateButtonClicked(ByVal e As EventArgs)

    Public Event EditButtonClicked(ByVal e As EventArgs)

    Public Event RemoveButtonClicked(ByVal e As EventArgs)

    Public Event ExportButtonClicked(ByVal e As EventArgs)

    Public Event PrintButtonClicked(ByVal e As EventArgs)

    Public Event CzechPostExportButtonClicked(ByVal e As EventArgs)

    Public Event PplExportButtonClicked(ByVal e As EventArgs)

    Public Event CzechPostButtonClicked(ByVal e As EventArgs)

    Private Sub tsbAdd_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles tsbAdd.Click

        RaiseEvent CreateButtonClicked(e)

    End Sub

    Private Sub tsbEdit_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles tsbEdit.Click

        RaiseEvent EditButtonClicked(e)

    End Sub

    Private Sub tsbRemove_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles tsbRemove.Click

        RaiseEvent RemoveButtonClicked(e)

    End Sub

    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles PrintButton.Click

        RaiseEvent PrintButtonClicked(e)
    End Sub

    ''' <summary>
    ''' The template export button raises the general ExportButtonClicked event.
    ''' </summary>
    Private Sub TemplateExportButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TemplateExportButton.Click

        RaiseEvent ExportButtonClicked(e)
    End Sub

    Private Sub CzechPostExportButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CzechPostExportButton.Click

        RaiseEvent CzechPostExportButtonClicked(e)
    End Sub

    Private Sub PplExportButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PplExportButton.Click

        RaiseEvent PplExportButtonClicked(e)
    End Sub

    ''' <summary>
    ''' Only this button depends on the configuration; CzechPostExportButton is always shown.
    ''' </summary>
    Private Sub CzechPostButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CzechPostButton.Click
        RaiseEvent CzechPostButtonClicked(e)
    End Sub

End Class
End Namespace
