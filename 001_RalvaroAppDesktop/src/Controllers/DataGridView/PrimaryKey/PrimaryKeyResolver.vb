' Reads primary keys from a data-bound grid, either from the current row or from every selected
' row. Each row's DataRow goes through the overridable GetPrimaryKey(Row), which by default yields
' {Id as Integer}.
Namespace Controllers.DataGridView.PrimaryKey
    Class PrimaryKeyResolver
        Implements IPrimaryKeyResolver

        Private ReadOnly Grid As System.Windows.Forms.DataGridView

        Public Sub New(Grid As System.Windows.Forms.DataGridView)
            Me.Grid = Grid
        End Sub

        Public Function GetPrimaryKey() As Object() Implements IPrimaryKeyResolver.GetPrimaryKey
            If Grid.CurrentRow Is Nothing Then
                Return Nothing
            End If

            ' DataBoundItem is read late-bound through .Row, so the bound item must expose a Row
            ' property, as DataRowView does.
            If Grid.CurrentRow.DataBoundItem Is Nothing Then
                Return Nothing
            End If

            Return GetPrimaryKey(Grid.CurrentRow.DataBoundItem.Row)
        End Function

        Public Function GetPrimaryKeyList() As IEnumerable(Of Object()) Implements IPrimaryKeyResolver.GetPrimaryKeyList
            Dim list As New List(Of Object())         ' Must be empty - Returns nothing in case of non-database entities

            ' SelectedRows follows selection order, so sorting by Index gives display order. For
            ' example, selecting row 5 then row 2 yields keys for 2 then 5.
            For Each row As DataGridViewRow In Grid.SelectedRows.Cast(Of DataGridViewRow).OrderBy(Function(x) x.Index)
                If row.DataBoundItem Is Nothing Then Continue For

                list.Add(GetPrimaryKey(row.DataBoundItem.Row))
            Next

            Return list
        End Function

        Protected Overridable Function GetPrimaryKey(Row As DataRow) As Object()
            Return New Object() {CInt(Row("Id"))}
        End Function

    End Class
End Namespace
