' Shows a grid built from a Specification. On load it sets the title, puts the specification's
' toolbar after the form's own tool strip, binds the data source and restores the saved grid view.
' On closing it saves the view. Escape clicks the cancel button, which sets DialogResult to
' Cancel.
Imports Ralvaro.App.Desktop.Forms.Entity

Namespace Forms

Friend Class EntityForm

    Private Specification As Specification

    Sub New(Specification As Specification)

        ' Tato metoda je volána návrhářem.
        InitializeComponent()

        ' Přidejte libovolnou inicializaci po volání InitializeComponent().
        Me.Specification = Specification

    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Grid.SaveView()


    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode

            Case Keys.Escape
                tsbCancel.PerformClick()
        End Select
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

        Text = Specification.Title

        ' The designer's tool strip is captured before Clear so it can be put back first, followed
        ' by the specification toolbar.
        Dim MainToolStrip = ToolStripContainer1.TopToolStripPanel.Controls(0)
        Dim toolbar = Specification.GetToolbar(Grid)

        ToolStripContainer1.TopToolStripPanel.Controls.Clear()
        ToolStripContainer1.TopToolStripPanel.Controls.AddRange(New Control() {MainToolStrip, toolbar})

        ' Auto-generation is turned off before binding so the data source cannot add columns of
        ' its own.
        Grid.AutoGenerateColumns = False
        Grid.DataSource = Specification.GetDatasource
        Grid.ViewName = Specification.ViewName
        Grid.ViewProvider = New RalvaroViewProvider
        Grid.LoadView()

    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

End Class
End Namespace
