' Moves a grid's current cell to a row whose key matches, using the overridable HasMatch, which by
' default compares Id with the first value.
Namespace Controllers.DataGridView.PrimaryKey
    Class PrimaryKeySelector
        Implements IPrimaryKeySelector

        Private ReadOnly Grid As System.Windows.Forms.DataGridView

        Public Sub New(Grid As System.Windows.Forms.DataGridView)
            Me.Grid = Grid
        End Sub

        Public Overloads Sub SelectPrimaryKey(ID As ValueType)
            ' Wraps a single value for the default key, so 42 becomes {42}.
            SelectPrimaryKey(New Object() {ID})
        End Sub

        Public Overloads Sub SelectPrimaryKey(ID() As Object) Implements IPrimaryKeySelector.SelectPrimaryKey
            For Each row As DataGridViewRow In Me.Grid.Rows
                If row.DataBoundItem Is Nothing Then Continue For
                If Not HasMatch(row.DataBoundItem.Row, ID) Then Continue For

                ' The loop does not stop at a match, so with several matching rows the last one
                ' ends up current.
                Me.Grid.CurrentCell = row.Cells(0)
            Next

        End Sub

        Public Overridable Function HasMatch(Row As DataRow, ID() As Object) As Boolean
            Return Row("Id") = ID(0)
        End Function

    End Class

End Namespace
