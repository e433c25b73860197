' Shows the Aukro items of one product under the shared item title and view name. The grid binds
' to the product's item collection, and its toolbar assigns and removes items under the entity
' type "product".
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database

Namespace Forms.Entity.Product
    Class ShopAukroItemSpecification
        Inherits Entity.ShopAukroItemSpecification

        Sub New(Database As Model.Context, DataSource As ProductBase)
            MyBase.New(Database, DataSource)
        End Sub

        Public Overrides Function GetDatasource() As Object
            ' No flattening is needed here, unlike the deal grid, because items hang directly off
            ' the product.
            Return New Equin.ApplicationFramework.BindingListView(Of IntegrationAukroItem)(DirectCast(Me.Entity, Ralvaro.Platform.Database.Product).IntegrationAukroItemCollection)
        End Function
        Public Overrides Function GetToolbar(Grid As BasicGridView) As Toolbar
            Return New ShopAukroItemToolbar(Me.Entity, Grid, Me.Database)
        End Function
    End Class
End Namespace
