Namespace Controllers.DataGridView.RowPainting

    ''' <summary>
    ''' Puts an image into the TextAndImageCell of a row from a value of its bound data row, e.g.
    ''' the action flag into the Id cell when ActionCount is above zero.
    ''' </summary>
    Friend Class CellImageRowPainter
        Implements IDataGridViewRowPainter

        ''' <summary>
        ''' Grid column, data column, image for the value (Nothing for none).
        ''' </summary>
        Private ReadOnly Rules As Tuple(Of String, String, Func(Of Object, Image))()

        Public Sub New(ParamArray Rules As Tuple(Of String, String, Func(Of Object, Image))())
            Me.Rules = Rules
        End Sub

        ''' <summary>
        ''' A column the user has hidden, a data column the view lacks or a DBNull paints nothing.
        ''' </summary>
        Public Sub Paint(Row As DataGridViewRow) Implements IDataGridViewRowPainter.Paint
            Dim Data As DataRowView = TryCast(Row.DataBoundItem, DataRowView)

            If Data Is Nothing Then
                Return
            End If

            For Each Rule In Rules
                If Row.DataGridView.Columns.Contains(Rule.Item1) AndAlso Data.DataView.Table.Columns.Contains(Rule.Item2) AndAlso Not IsDBNull(Data.Row(Rule.Item2)) Then
                    Dim Cell As TextAndImageCell = TryCast(Row.Cells(Rule.Item1), TextAndImageCell)
                    Dim Image As Image = Rule.Item3.Invoke(Data.Row(Rule.Item2))

                    If Cell IsNot Nothing AndAlso Image IsNot Nothing Then
                        Cell.Image = Image
                    End If
                End If
            Next
        End Sub

    End Class

End Namespace
