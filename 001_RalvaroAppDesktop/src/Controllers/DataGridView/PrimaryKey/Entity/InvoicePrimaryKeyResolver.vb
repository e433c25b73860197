' Builds a two-part key {Id, IdPrefix} for invoice rows. Id is converted to Integer while IdPrefix
' stays an untyped Object, in the order InvoicePrimaryKeySelector compares them.
Namespace Controllers.DataGridView.PrimaryKey.Entity
    Class InvoicePrimaryKeyResolver
        Inherits PrimaryKeyResolver

        Public Sub New(Grid As System.Windows.Forms.DataGridView)
            MyBase.New(Grid)
        End Sub

        Protected Overrides Function GetPrimaryKey(Row As DataRow) As Object()
            Dim id As Integer = Row("Id")
            Dim prefix As Object = Row("IdPrefix")

            Return New Object() {id, prefix}
        End Function

    End Class
End Namespace
