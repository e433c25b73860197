Imports Equin.ApplicationFramework
Imports Ralvaro.App.Desktop.ViewModels

Namespace Forms

    ''' <summary>
    ''' List window of a related collection: the caller's toolbar beside the window's own buttons,
    ''' above a grid that shows the rows in the columns of the view. The subclasses add the buttons
    ''' that close it.
    ''' </summary>
    Friend Class CollectionForm(Of TViewModel)
        Inherits System.Windows.Forms.Form
        Implements IForm(Of CollectionViewModel(Of TViewModel))

        Public Event RowDoubleClicked(Sender As CollectionForm(Of TViewModel), Row As TViewModel)
        Public Event RowSelected(Sender As CollectionForm(Of TViewModel), Row As TViewModel)

        Protected ReadOnly MainToolBar As New ToolStrip With {.Dock = DockStyle.None}
        Private ReadOnly ToolStripContainer As New ToolStripContainer With {.Dock = DockStyle.Fill}
        Private WithEvents Grid As New BasicGridView With {
            .Name = "Grid",
            .Dock = DockStyle.Fill,
            .ReadOnly = True,
            .AllowUserToAddRows = False,
            .AllowUserToDeleteRows = False,
            .RowHeadersVisible = False,
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect,
            .ViewProvider = New RalvaroViewProvider}
        Private _ViewModel As CollectionViewModel(Of TViewModel)

        Public Sub New()
            ToolStripContainer.ContentPanel.Controls.Add(Grid)
            Controls.Add(ToolStripContainer)
            ClientSize = New Size(684, 362)
            KeyPreview = True
            MinimizeBox = False
            ShowIcon = False
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterParent
        End Sub

        ''' <summary>
        ''' Setting it loads the view's columns and puts the caller's toolbar before the window's own.
        ''' </summary>
        Public Property ViewModel As CollectionViewModel(Of TViewModel) Implements IForm(Of CollectionViewModel(Of TViewModel)).ViewModel
            Get
                Return _ViewModel
            End Get
            Set(Value As CollectionViewModel(Of TViewModel))
                _ViewModel = Value
                Text = Value.Text
                Grid.ViewName = Value.ViewName
                Grid.LoadView()
                If Value.ToolBar IsNot Nothing Then
                    ToolStripContainer.TopToolStripPanel.Controls.Add(Value.ToolBar)
                End If
                ToolStripContainer.TopToolStripPanel.Controls.Add(MainToolBar)
                ' Mono's panel lays the strips one over the other; beside, the window's own buttons show.
                If Value.ToolBar IsNot Nothing Then MainToolBar.Location = New Point(Value.ToolBar.PreferredSize.Width, 0)
            End Set
        End Property

        ''' <summary>
        ''' Shows new rows; a sort the user chose stays, the first rows take the view's saved sort.
        ''' </summary>
        Public Sub RefreshView(RowCollection As IList)
            ViewModel.RowCollection = RowCollection
            If Grid.DataSource IsNot Nothing Then Grid.SaveColumnSort()
            Grid.DataSource = New BindingListView(Of TViewModel)(RowCollection)
            Grid.LoadColumnSort()
        End Sub

        ''' <summary>
        ''' The row of the current cell; Nothing when the list is empty.
        ''' </summary>
        Public Function GetSelectedRow() As TViewModel
            If Grid.CurrentRow Is Nothing Then Return Nothing
            Return GetRow(Grid.CurrentRow)
        End Function

        Public Function GetSelectedRows() As IEnumerable(Of TViewModel)
            Return Grid.SelectedRows.Cast(Of DataGridViewRow).OrderBy(Function(x) x.Index).Select(Function(x) GetRow(x)).ToList()
        End Function

        ''' <summary>
        ''' Makes the row the current and only selected one; a row not shown changes nothing.
        ''' </summary>
        Public Sub SelectRow(Row As TViewModel)
            Dim GridRow = Grid.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(x) Object.Equals(GetRow(x), Row))
            If GridRow Is Nothing OrElse Grid.Columns.Count = 0 Then Return
            Grid.CurrentCell = GridRow.Cells.Cast(Of DataGridViewCell)().First(Function(x) x.Visible)
            Grid.ClearSelection()
            GridRow.Selected = True
        End Sub

        Private Shared Function GetRow(GridRow As DataGridViewRow) As TViewModel
            Return DirectCast(GridRow.DataBoundItem, ObjectView(Of TViewModel)).Object
        End Function

        Private Sub Grid_RowOpen() Handles Grid.RowOpen
            RaiseEvent RowDoubleClicked(Me, GetSelectedRow())
        End Sub

        Private Sub Grid_SelectionChanged(sender As Object, e As EventArgs) Handles Grid.SelectionChanged
            RaiseEvent RowSelected(Me, GetSelectedRow())
        End Sub

        Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
            ' The column widths and sort go to the view on every close.
            Grid.SaveView()
        End Sub

    End Class

    ''' <summary>
    ''' Collection window whose rows are confirmed together: OK asks the caller through
    ''' ConfirmRequest, which sets the DialogResult; Cancel and Escape close without a result.
    ''' </summary>
    Friend Class CollectionCreateForm(Of TViewModel)
        Inherits CollectionForm(Of TViewModel)

        Public Event ConfirmRequest(sender As CollectionCreateForm(Of TViewModel), e As EventArgs)

        Private WithEvents tsbOK As New ToolStripButton("OK", My.Resources.Resources.ok_16)
        Private WithEvents tsbCancel As New ToolStripButton("Zrušit", My.Resources.Resources.cancel_16)

        Public Sub New()
            MainToolBar.Items.AddRange({tsbOK, tsbCancel})
        End Sub

        Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
            RaiseEvent ConfirmRequest(Me, e)
        End Sub

        Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
            DialogResult = DialogResult.Cancel
        End Sub

        Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
            If e.KeyCode = Keys.Escape Then tsbCancel.PerformClick()
        End Sub

    End Class

    ''' <summary>
    ''' Collection window of one record: the toolbar's changes are made in the record's own
    ''' collections, which its form saves, so the window only closes (OK or Escape).
    ''' </summary>
    Friend Class CollectionModifyForm(Of TViewModel)
        Inherits CollectionForm(Of TViewModel)

        Private WithEvents tsbOK As New ToolStripButton("OK", My.Resources.Resources.ok_16)

        Public Sub New()
            MainToolBar.Items.Add(tsbOK)
        End Sub

        Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
            DialogResult = DialogResult.OK
        End Sub

        Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
            If e.KeyCode = Keys.Escape Then tsbOK.PerformClick()
        End Sub

    End Class

End Namespace
