' Shows a view model's items in a dialog list and hands back the row the user picks. On load,
' columns come from a saved grid view named by the view model and rows from its items. On close,
' the user's column widths and order are saved under that name. OK stores the first selected row.
Imports Ralvaro.App.Desktop.ViewModels.Selection

Namespace Forms.Selection
Partial Class ListViewSelectionForm
    Implements IForm(Of ListViewSelectionViewModel)

    Public Sub New()
        InitializeComponent()
        ' Me_FormClosing reads View, which only Me_Load sets, so the form must load before it
        ' closes.
        AddHandler FormClosing, AddressOf Me_FormClosing
        AddHandler Load, AddressOf Me_Load
    End Sub

    Public Property ViewModel As ListViewSelectionViewModel Implements IForm(Of ListViewSelectionViewModel).ViewModel

    Private ReadOnly ViewProvider As New RalvaroViewProvider
    Private View As GridViewSetting

    ''' <summary>
    ''' The columns are the view's (header and width), the rows the view model's, in that order.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs)
        Text = ViewModel.Text
        View = ViewProvider.Load(ViewModel.ViewName)
        For Each Column In View.Columns
            ListView.Columns.Add(Column.HeaderText, Column.Width)
        Next
        ListView.Items.AddRange(ViewModel.ItemCollection.ToArray())
        ' OK starts disabled after filling, and ListView_SelectedIndexChanged enables it once a
        ' row is selected.
        tsbOK.Enabled = False
    End Sub

    ''' <summary>
    ''' The column widths and order the user set go back to the view.
    ''' </summary>
    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs)
        For Each Column As ColumnHeader In ListView.Columns
            ' Column.Index is the order Me_Load added columns in, matching View.Columns.
            ' DisplayIndex keeps a position the user dragged to.
            View.Columns(Column.Index).Width = Column.Width
            View.Columns(Column.Index).DisplayIndex = Column.DisplayIndex
        Next
        ViewProvider.Save(ViewModel.ViewName, View)
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                tsbOK.PerformClick()
            Case Keys.Escape
                tsbCancel.PerformClick()
        End Select
    End Sub

    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        ' If no row is selected, FirstOrDefault yields Nothing. Setting DialogResult closes a
        ' modal form.
        ViewModel.SelectedItem = ListView.SelectedItems.OfType(Of ListViewItem).FirstOrDefault
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub ListView_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView.SelectedIndexChanged
        tsbOK.Enabled = ListView.SelectedItems.Count > 0
    End Sub

End Class
End Namespace
