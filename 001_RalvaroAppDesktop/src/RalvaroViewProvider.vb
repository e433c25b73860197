' Supplies and stores per-view grid layouts. Load builds a GridViewSetting from a cached
' DataGridViewModel and reads the view from the database only the first time a name is requested.
' Save copies the grid's current layout back into that cached model. Persist then writes every
' cached model to the database in one SaveChanges. The cache is Shared, so changes from all
' instances build up until Persist runs, and Save needs Load to have run for the same name first.
Imports Ralvaro.Model

Friend Class RalvaroViewProvider
    Implements IGridViewProvider

    ''' <summary>
    ''' Comes from the first Setting row; it is Nothing until first needed and is then kept for the
    ''' rest of the process.
    ''' </summary>
    Private Shared AssemblyQuantityDecimalEnabled As Boolean?
    ''' <summary>
    ''' Keyed by view name. ResolveDataGridViewModel adds entries, and nothing in this class removes
    ''' them.
    ''' </summary>
    Private Shared ReadOnly DataGridViewCache As New Dictionary(Of String, DataGridViewModel)()

    Public Function Load(ViewName As String) As GridViewSetting Implements IGridViewProvider.Load
        Dim DataGridView As DataGridViewModel = ResolveDataGridViewModel(ViewName)

        Dim View As New GridViewSetting() With {
            .Name = ViewName,
            .FirstRow = DataGridView.FirstRow,
            .CurrentRow = DataGridView.CurrentRow,
            .FirstColumn = DataGridView.FirstColumn,
            .SortOrder = DataGridView.SortOrder
        }

        If DataGridView.SortColumn IsNot Nothing Then View.SortColumn = DataGridView.SortColumn

        ' Only columns with a saved layout are shown, ordered by their saved index. For example,
        ' indexes 2, 0, 1 add those columns in the order 0, 1, 2.
        For Each Column As DataGridColumnViewModel In DataGridView.ColumnCollection.Where(Function(x) x.UserInput IsNot Nothing).OrderBy(Function(x) x.UserInput.Index)
            Dim GridColumn As DataGridViewColumn

            ' The Source column of the payment view always gets a text-and-image column, because
            ' this test runs before the type checks.
            If ViewName = "payment" And Column.Header = "Source" Then
                GridColumn = New TextAndImageColumn()
            ElseIf Column.Type = ViewColumnType.Boolean Then
                GridColumn = New DataGridViewCheckBoxColumn() With {.SortMode = DataGridViewColumnSortMode.Automatic}
            Else
                GridColumn = New DataGridViewTextBoxColumn()

                If Column.Type = ViewColumnType.Decimal Then
                    GridColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End If

                If Column.Type = ViewColumnType.Integer Then
                    GridColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                    ' Quantities in assembly_product show as whole numbers unless the setting for
                    ' decimal assembly quantities is on.
                    If ViewName = "assembly_product" AndAlso Column.Header = "Quantity" Then
                        If Not IsAssemblyQuantityDecimalEnabled() Then
                            GridColumn.DefaultCellStyle.Format = "F0"
                        End If
                    End If
                End If

                If Column.Type = ViewColumnType.DateTime Then
                    GridColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    GridColumn.DefaultCellStyle.Format = "d.M.yyyy"
                End If
            End If

            ' Name must equal Header, because Save matches grid columns back to their models by
            ' Name.
            GridColumn.DataPropertyName = Column.Header
            GridColumn.HeaderText = Column.Title
            GridColumn.Width = If(Column.UserInput Is Nothing, 100, Column.UserInput.Width)
            GridColumn.Name = Column.Header

            View.Columns.Add(GridColumn)
        Next

        Return View
    End Function

    Public Sub Save(ViewName As String, View As GridViewSetting) Implements IGridViewProvider.Save
        ' The dictionary indexer throws on a name that Load never requested.
        Dim DataGridView As DataGridViewModel = DataGridViewCache(ViewName)

        If DataGridView IsNot Nothing Then
            DataGridView.CurrentRow = View.CurrentRow
            DataGridView.FirstColumn = View.FirstColumn
            DataGridView.FirstRow = View.FirstRow
            DataGridView.SortColumn = View.SortColumn
            DataGridView.SortOrder = View.SortOrder

            For Each Model As DataGridColumnViewModel In DataGridView.ColumnCollection
                ' SingleOrDefault throws if two grid columns share this name.
                Dim Column As DataGridViewColumn = View.Columns.SingleOrDefault(Function(x) x.Name = Model.Header)

                If Column IsNot Nothing Then
                    ' The conversions are checked: a DisplayIndex above 255 or a Width above 32767
                    ' throws.
                    Model.UserInput = New DataGridColumnUserInputViewModel() With {
                        .Index = Convert.ToByte(Column.DisplayIndex),
                        .Width = Convert.ToInt16(Column.Width)
                    }
                Else
                    ' A column missing from the grid loses its layout and will be left out on the
                    ' next Load.
                    Model.UserInput = Nothing
                End If
            Next
        End If
    End Sub

    Public Shared Sub Persist()
        Using DB As New RalvaroContext()
            ' Every cached view is written, whether or not Save changed it.
            For Each Pair As KeyValuePair(Of String, DataGridViewModel) In DataGridViewCache
                Dim View As Model.View = DB.View.Find(Pair.Key)

                If View IsNot Nothing Then
                    View.FirstRow = Pair.Value.FirstRow
                    View.CurrentRow = Pair.Value.CurrentRow
                    View.FirstColumn = Pair.Value.FirstColumn
                    ' The sort column is stored as a reference to the view's column with that
                    ' header. An unknown header gives Nothing.
                    View.SortColumn = If(Pair.Value.SortColumn Is Nothing, Nothing, View.ViewColumn.SingleOrDefault(Function(x) x.Header = Pair.Value.SortColumn))
                    View.SortOrder = Pair.Value.SortOrder

                    For Each Model As DataGridColumnViewModel In Pair.Value.ColumnCollection
                        Dim Column As Ralvaro.Model.ViewColumn = View.ViewColumn.SingleOrDefault(Function(x) x.Header = Model.Header)

                        If Column IsNot Nothing Then
                            If Model.UserInput IsNot Nothing Then
                                If Column.ViewColumnUser Is Nothing Then
                                    ' Creates and registers a layout row the first time a column
                                    ' gets one.
                                    Column.ViewColumnUser = DB.ViewColumnUser.Create()

                                    DB.ViewColumnUser.Add(Column.ViewColumnUser)
                                End If

                                Column.ViewColumnUser.Index = Model.UserInput.Index
                                Column.ViewColumnUser.Width = Model.UserInput.Width
                            Else
                                ' Only the reference is cleared; nothing here removes the
                                ' ViewColumnUser row through DB.
                                Column.ViewColumnUser = Nothing
                            End If
                        End If
                    Next
                End If
            Next

            ' One SaveChanges commits every view together.
            DB.SaveChanges()
        End Using
    End Sub

    Private Function IsAssemblyQuantityDecimalEnabled() As Boolean
        ' The database is read only on the first call; later calls reuse the stored value.
        If Not AssemblyQuantityDecimalEnabled.HasValue Then
            Using DB As New RalvaroContext()
                AssemblyQuantityDecimalEnabled = DB.Setting.First.AssemblyQuantityDecimalEnabled
            End Using
        End If

        Return AssemblyQuantityDecimalEnabled.Value
    End Function

    Private Function ResolveDataGridViewModel(ViewName As String) As DataGridViewModel
        ' On a miss the view is loaded and cached. Later calls use the cached copy and do not see
        ' database changes made after that.
        If Not DataGridViewCache.ContainsKey(ViewName) Then
            Using DB As New RalvaroContext()
                ' The view must exist, because the property reads below fail when Find returns
                ' Nothing.
                Dim View As Model.View = DB.View.Find(ViewName)

                ' ToList copies the columns while the context is still open, so the cached model
                ' no longer needs the database.
                DataGridViewCache(ViewName) = New DataGridViewModel With {
                    .CurrentRow = View.CurrentRow,
                    .FirstColumn = View.FirstColumn,
                    .FirstRow = View.FirstRow,
                    .SortColumn = If(View.SortColumn Is Nothing, Nothing, View.SortColumn.Header),
                    .SortOrder = View.SortOrder,
                    .ColumnCollection = View.ViewColumn.Select(Function(x)
                                                                   Return New DataGridColumnViewModel With {
                                                                       .Header = x.Header,
                                                                       .Title = x.Title,
                                                                       .Type = x.Type,
                                                                       .UserInput = If(x.ViewColumnUser Is Nothing, Nothing,
                                                                            New DataGridColumnUserInputViewModel() With {.Index = x.ViewColumnUser.Index, .Width = x.ViewColumnUser.Width}
                                                                        )
                                                                   }
                                                               End Function).ToList()
                }
            End Using
        End If

        Return DataGridViewCache.Item(ViewName)
    End Function

End Class
