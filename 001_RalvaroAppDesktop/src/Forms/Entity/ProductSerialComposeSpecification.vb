' Describes the grid of items that make up an assembled product unit. It holds a Czech title, the
' view name "product_compose", a ProductSerialComposeToolbar for the actions, and a data source
' built from the unit's ProductSerialCompose collection.
Namespace Forms.Entity
    Class ProductSerialComposeSpecification
        Inherits Specification

        Public Overrides ReadOnly Property Title As String
            Get
                Return "Položky sestavy"
            End Get
        End Property
        Public Overrides ReadOnly Property ViewName As String
            Get
                Return "product_compose"
            End Get
        End Property

        Sub New(Database As Model.Context, DataSource As Model.ProductUnitBase)
            MyBase.New(Database, DataSource)
        End Sub

        Public Overrides Function GetToolbar(Grid As BasicGridView) As Toolbar
            Return New ProductSerialComposeToolbar(Me.Entity, Grid, Me.Database)
        End Function
        Public Overrides Function GetDatasource() As Object
            ' The constructor only accepts a ProductUnitBase, so this cast cannot fail; a Nothing
            ' entity would fail on the member access instead.
            Return New Equin.ApplicationFramework.BindingListView(Of Model.ProductSerialCompose)(DirectCast(Me.Entity, Model.ProductUnitBase).ProductSerialCompose)
        End Function
    End Class
End Namespace
