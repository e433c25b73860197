' Matches invoice rows on both key parts by position, ID(0) against Id and ID(1) against IdPrefix,
' as InvoicePrimaryKeyResolver builds them.
Namespace Controllers.DataGridView.PrimaryKey.Entity
    Class InvoicePrimaryKeySelector
        Inherits PrimaryKeySelector

        Public Sub New(Grid As System.Windows.Forms.DataGridView)
            MyBase.New(Grid)
        End Sub

        Public Overrides Function HasMatch(Row As DataRow, ID() As Object) As Boolean
            Return Row("Id") = ID(0) AndAlso Row("IdPrefix") = ID(1)
        End Function

    End Class
End Namespace
