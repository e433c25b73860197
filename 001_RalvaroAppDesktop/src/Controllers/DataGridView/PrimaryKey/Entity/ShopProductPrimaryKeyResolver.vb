' Pairs a selector and a resolver for shop product rows, whose key is the two-part {Id, IdShop}.
' The resolver emits both as Integer and the selector compares them at the same positions.
Namespace Controllers.DataGridView.PrimaryKey.Entity
    Class ShopProductPrimaryKeySelector
        Inherits PrimaryKeySelector

        Public Sub New(Grid As System.Windows.Forms.DataGridView)
            MyBase.New(Grid)
        End Sub

        Public Overrides Function HasMatch(Row As DataRow, ID() As Object) As Boolean
            Return Row("Id") = ID(0) AndAlso Row("IdShop") = ID(1)
        End Function

    End Class

    Class ShopProductPrimaryKeyResolver
        Inherits PrimaryKeyResolver

        Public Sub New(Grid As System.Windows.Forms.DataGridView)
            MyBase.New(Grid)
        End Sub

        ''' <summary>
        ''' For example, a row with Id 7 and IdShop 2 yields {7, 2}.
        ''' </summary>
        Protected Overrides Function GetPrimaryKey(Row As DataRow) As Object()
            Dim id As Integer = Row("Id")
            Dim idShop As Integer = Row("IdShop")

            Return New Object() {id, idShop}
        End Function

    End Class
End Namespace
