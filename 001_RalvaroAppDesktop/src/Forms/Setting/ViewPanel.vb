Namespace Forms.Setting
''' <summary>
''' Lists: rows per page, full-text search, and the columns each view shows. A column is shown when
''' it has a ViewColumnUser row; ticking one adds the row at the end, unticking removes it.
''' </summary>
Friend Class ViewPanel
    Private DB As RalvaroContext

    ' Set while the column list is filled, so that filling it changes nothing.
    Private Loading As Boolean

    Public Sub LoadData(DB As RalvaroContext, SettingBS As BindingSource)
        Me.DB = DB

        PageSizeTextBox.Text = DB.Setting.First.ViewPageSize.ToString
        ckbFulltextSearch.DataBindings.Add(New Binding("Checked", SettingBS, "ViewFulltextSearch", True))

        ' SelectViewTab picks a view by its Id through SelectedValue.
        cbView.DataSource = DB.View.Local.Where(Function(x) x.ViewColumn.Any).OrderBy(Function(x) x.Name).ToList
    End Sub

    Public Sub SaveData()
        Dim Value As Integer

        ' Text that is not a positive whole number leaves the stored size as it was.
        If Integer.TryParse(PageSizeTextBox.Text, Value) AndAlso Value > 0 Then
            DB.Setting.First.ViewPageSize = Value
        End If
    End Sub

    Private Sub cbView_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbView.SelectedIndexChanged
        Dim View = TryCast(cbView.SelectedItem, Ralvaro.Model.View)

        Loading = True
        ColumnListBox.Items.Clear()
        If View IsNot Nothing Then
            ' Shown columns first, in their order; the others after them.
            For Each Column In View.ViewColumn.OrderBy(Function(x) If(x.ViewColumnUser Is Nothing, Integer.MaxValue, x.ViewColumnUser.Index)).ThenBy(Function(x) x.Id)
                ColumnListBox.Items.Add(Column, Column.ViewColumnUser IsNot Nothing)
            Next
        End If
        Loading = False
    End Sub

    Private Sub ColumnListBox_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles ColumnListBox.ItemCheck
        If Loading Then Return
        Dim Column = DirectCast(ColumnListBox.Items(e.Index), Ralvaro.Model.ViewColumn)

        If e.NewValue = CheckState.Checked AndAlso Column.ViewColumnUser Is Nothing Then
            Dim Shown = Column.View.ViewColumn.Where(Function(x) x.ViewColumnUser IsNot Nothing)
            Column.ViewColumnUser = DB.ViewColumnUser.Create()
            Column.ViewColumnUser.Index = CByte(If(Shown.Any, Shown.Max(Function(x) x.ViewColumnUser.Index) + 1, 0))
            Column.ViewColumnUser.Width = 100
            DB.ViewColumnUser.Add(Column.ViewColumnUser)
        ElseIf e.NewValue = CheckState.Unchecked AndAlso Column.ViewColumnUser IsNot Nothing Then
            ' The row shares the column's key, so it is deleted rather than unlinked.
            DB.ViewColumnUser.Remove(Column.ViewColumnUser)
            Column.ViewColumnUser = Nothing
        End If
    End Sub
End Class
End Namespace
