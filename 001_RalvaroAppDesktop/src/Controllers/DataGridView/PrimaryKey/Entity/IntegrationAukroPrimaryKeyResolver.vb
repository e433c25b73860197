' Reads the key of an IntegrationAukro row as a one-element array holding Id converted to Long,
' unlike the base resolver's Integer.
Namespace Controllers.DataGridView.PrimaryKey.Entity
    Class IntegrationAukroPrimaryKeyResolver
        Inherits PrimaryKeyResolver

        Public Sub New(Grid As System.Windows.Forms.DataGridView)
            MyBase.New(Grid)
        End Sub

        Protected Overrides Function GetPrimaryKey(Row As DataRow) As Object()
            Dim id As Long = Row("Id")

            Return New Object() {id}
        End Function

    End Class
End Namespace
