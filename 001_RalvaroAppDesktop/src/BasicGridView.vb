''' <summary>
''' Keeps a DataGridView's column layout and sort state in a GridViewSetting that a provider loads
''' and saves under ViewName, and raises RowOpen on row double-clicks. LoadView takes the setting
''' from the provider, adds its columns to the grid, then reapplies the saved sort. SaveView records
''' the sort and first visible column, replaces the setting's columns with the grid's current ones,
''' and hands the setting back to the provider. RefreshView rebinds the data source between saving
''' and reapplying the sort, so the user's sort survives the rebind. ViewProvider and ViewName must
''' be set before LoadView or SaveView is called.
''' </summary>
Public Class BasicGridView
    Inherits DataGridView

#Region "Properties"

    Public Property UseSort As Boolean = True
    Public Property ViewProvider As IGridViewProvider
    Private Property Model As New GridViewSetting
    Public Property ViewName As String

#End Region

#Region "Events"

    Public Event RowOpen()

#End Region

#Region "Methods"

    Public Sub LoadView()

        Me.Model = ViewProvider.Load(ViewName)
        ' With column generation off, binding a data source adds no columns beyond the saved ones.
        Me.AutoGenerateColumns = False

        For Each Column In Me.Model.Columns
            Me.Columns.Add(Column)
        Next

        ' The sort is applied last because LoadColumnSort looks its column up by name among the
        ' columns just added.
        LoadColumnSort()

    End Sub

    Public Sub SaveView()

        With Me.Model
            SaveColumnSort()
            ' Clearing first keeps columns that came from LoadView from being listed twice in the
            ' saved setting.
            Me.Model.Columns.Clear()
            For Each Column As DataGridViewColumn In Me.Columns
                .Columns.Add(Column)
            Next
        End With

        ViewProvider.Save(ViewName, Me.Model)

    End Sub

    Public Sub SaveColumnSort()

        With Me.Model
            .FirstColumn = Me.FirstDisplayedScrollingColumnIndex
            If Me.SortedColumn IsNot Nothing Then
                .SortColumn = Me.SortedColumn.Name
            Else
                .SortColumn = Nothing
            End If

            If Me.UseSort Then
                ' True means ascending, so both None and Descending are stored as False; with
                ' UseSort off, the earlier stored direction is kept.
                .SortOrder = (Me.SortOrder = System.Windows.Forms.SortOrder.Ascending)
            End If

        End With

    End Sub

    Public Sub RefreshView()

        SaveColumnSort()
        Dim SavedDataSource = Me.DataSource
        ' Clearing and then restoring the data source forces the grid to rebind; the sort saved
        ' above is reapplied afterwards.
        Me.DataSource = Nothing
        Me.DataSource = SavedDataSource
        LoadColumnSort()

    End Sub

    Public Sub LoadColumnSort()

        If Me.UseSort Then
            If Not String.IsNullOrEmpty(Me.Model.SortColumn) Then
                ' For example, SortColumn "Name" with SortOrder False sorts that column
                ' descending.
                Me.Sort(Me.Columns.Item(Me.Model.SortColumn), If(Me.Model.SortOrder, ComponentModel.ListSortDirection.Ascending, ComponentModel.ListSortDirection.Descending))
            End If
        End If

    End Sub

    Private Sub Me_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Me.CellMouseDoubleClick
        ' The event carries no row data, so handlers read the grid's current row.
        RaiseEvent RowOpen()
    End Sub

    ''' <summary>
    ''' A double-click on a column header is no double-click on a row: the cell double-click events
    ''' are raised for rows only, so no handler opens or edits the current row from a header.
    ''' </summary>
    Protected Overrides Sub OnCellDoubleClick(e As DataGridViewCellEventArgs)
        If e.RowIndex >= 0 Then MyBase.OnCellDoubleClick(e)
    End Sub

    Protected Overrides Sub OnCellMouseDoubleClick(e As DataGridViewCellMouseEventArgs)
        ' Header cells have row index -1, so a double-click on a header never reaches the handler
        ' that raises RowOpen.
        If e.RowIndex >= 0 Then MyBase.OnCellMouseDoubleClick(e)
    End Sub

#End Region
End Class
