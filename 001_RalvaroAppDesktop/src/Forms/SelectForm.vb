' Shows a named view in a grid as a modal picker and returns the rows the user selected, or
' Nothing if the user does not confirm. The constructor binds a view controller to the grid, adds
' an optional constraint and loads the view. A GetSelected method then shows the dialog and maps
' the selected grid rows back to entities using the current view name and the database context.
' The controller's Loaded and Reloaded events refresh the toolbars, pager and selection count, and
' the controller saves when the form closes.
Imports Ralvaro.App.Desktop.Controllers.View
Imports Ralvaro.App.Desktop.Controllers
Imports Ralvaro.App.Desktop.ViewModels.Window
Imports Ralvaro.App.Desktop.Helpers
Imports Ralvaro.Model

Namespace Forms
Public Class SelectForm

    ''' <summary>
    ''' Kept so the selected grid rows can be turned into entities after the dialog closes.
    ''' </summary>
    Private ReadOnly Database As Context

    Private WithEvents Controller As ViewController

    Public Sub New(ViewName As String, Database As Context, Optional Constraint As IConstraint = Nothing)
        Me.Database = Database
        InitializeComponent()
        ' The grid exists only after InitializeComponent. Assigning the WithEvents field attaches
        ' the Loaded and Reloaded handlers before Load runs.
        Controller = New ViewController(DataGridControl, False)
        AddHandler Controller.RowSelected, AddressOf Controller_RowSelected
        AddHandler Me.DataGridControl.GridView.SelectionChanged, AddressOf GridView_SelectionChanged
        If (Constraint IsNot Nothing) Then
            ' The constraint is added before Load is called.
            Controller.AddConstraint(Constraint)
        End If
        Controller.Load(ViewName)
    End Sub

    Public Function GetSelectedEntities(Of TEntity)() As IList(Of TEntity)
        ' ShowDialog blocks until DialogResult is set. Any result other than OK, including closing
        ' the window, yields Nothing.
        Return If(ShowDialog() = DialogResult.OK, AdvancedGridViewHelper.GetSelectedEntities(Of TEntity)(Controller.CurrentViewName, Database, DataGridControl.GridView), Nothing)
    End Function

    Public Function GetSelectedEntity() As Object
        Return If(ShowDialog() = DialogResult.OK, AdvancedGridViewHelper.GetSelectedEntity(Controller.CurrentViewName, Database, DataGridControl.GridView), Nothing)
    End Function

    Public Function GetSelectedEntity(Of TModel)() As TModel
        ' After a cancel, CType of Nothing gives the default of TModel, which is Nothing for
        ' reference types and the zero value for value types.
        Return CType(GetSelectedEntity(), TModel)
    End Function

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, whether the dialog was confirmed or cancelled.
        Controller.Save()
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                tsbCancel.PerformClick()

            Case Keys.F
                If e.Control Then
                    Controller.InitializeSearch()
                    ' Stops Ctrl+F from also reaching the focused control as a typed character.
                    e.SuppressKeyPress = True
                End If
        End Select
    End Sub

    Private Sub tsbOK_Click(sender As Object, e As System.EventArgs) Handles tsbOK.Click
        DialogResult = DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As System.EventArgs) Handles tsbCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub Controller_RowSelected(e As EventArgs)
        ' A row selection raised by the controller is treated the same as pressing OK, so it
        ' closes the dialog with a confirmed result.
        tsbOK.PerformClick()
    End Sub

    Private Sub GridView_SelectionChanged(sender As Object, e As EventArgs)
        LoadRowCountViewModel()
    End Sub

    Private Sub Controller_Loaded(e As LoadedEventArgs) Handles Controller.Loaded
        ' Every toolbar in the top panel except MainToolBar is disposed, because MainToolBar is
        ' reused. The view's own toolbar is added before MainToolBar, which keeps MainToolBar
        ' last.
        For Each Control As Control In ToolStripContainer1.TopToolStripPanel.Controls
            If Not Control Is MainToolBar Then
                Control.Dispose()
            End If
        Next
        ToolStripContainer1.TopToolStripPanel.Controls.Clear()
        If (e.ToolBar IsNot Nothing) Then
            ToolStripContainer1.TopToolStripPanel.Controls.Add(e.ToolBar)
        End If
        ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.MainToolBar)
        LoadPaginationViewModel(e.Pagination)
        LoadRowCountViewModel()
    End Sub

    Private Sub Controller_Reloaded(e As ReloadedEventArgs) Handles Controller.Reloaded
        LoadPaginationViewModel(e.Pagination)
        LoadRowCountViewModel()
    End Sub

    Private Sub FirstViewPageButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FirstViewPageButton.Click
        Controller.NavigateFirst()
    End Sub

    Private Sub PreviousViewPageButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PreviousViewPageButton.Click
        Controller.NavigatePrevious()
    End Sub

    Private Sub NextViewPageButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NextViewPageButton.Click
        Controller.NavigateNext()
    End Sub

    Private Sub LastViewPageButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LastViewPageButton.Click
        Controller.NavigateLast()
    End Sub

    Private Function HasPagination(ViewModel As PaginationViewModel) As Boolean
        With ViewModel
            ' The pager is shown only if at least one navigation button is enabled. For example,
            ' when all four flags are False, the buttons and the page box are hidden.
            Return .FirstButtonEnabled OrElse .PreviousButtonEnabled OrElse .NextButtonEnabled OrElse .LastButtonEnabled
        End With
    End Function

    Private Sub LoadPaginationViewModel(ViewModel As PaginationViewModel)
        Dim HasPagination As Boolean = Me.HasPagination(ViewModel)
        Me.FirstViewPageButton.Visible = HasPagination
        Me.PreviousViewPageButton.Visible = HasPagination
        Me.ViewPageTextBox.Visible = HasPagination
        Me.NextViewPageButton.Visible = HasPagination
        Me.LastViewPageButton.Visible = HasPagination
        If (HasPagination) Then
            With ViewModel
                Me.FirstViewPageButton.Enabled = .FirstButtonEnabled
                Me.PreviousViewPageButton.Enabled = .PreviousButtonEnabled
                Me.ViewPageTextBox.Text = .PageNumber.ToString()
                Me.NextViewPageButton.Enabled = .NextButtonEnabled
                Me.LastViewPageButton.Enabled = .LastButtonEnabled
            End With
        End If
    End Sub

    Private Sub LoadRowCountViewModel()
        ' For example, 3 selected rows out of 120 grid rows gives "Vybráno 3/120 záznamů".
        CountLabel.Text = String.Format("Vybráno {0}/{1} záznamů", DataGridControl.GridView.SelectedRows.Count, DataGridControl.GridView.Rows.Count)
    End Sub
End Class
End Namespace
