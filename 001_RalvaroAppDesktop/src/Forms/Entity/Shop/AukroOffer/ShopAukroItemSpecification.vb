' Shows the Aukro items that belong to one offer, binding the grid to the offer's Items. The grid
' gets the offer-level toolbar, which assigns and removes items under the entity type
' "shop_aukro_offer".
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database

Namespace Forms.Entity.Shop.AukroOffer
    Class ShopAukroItemSpecification
        Inherits Entity.ShopAukroItemSpecification

        Sub New(Database As Model.Context, DataSource As IntegrationAukroOffer)
            MyBase.New(Database, DataSource)
        End Sub

        Public Overrides Function GetDatasource() As Object
            Return New Equin.ApplicationFramework.BindingListView(Of IntegrationAukroItem)(DirectCast(Me.Entity, IntegrationAukroOffer).Items)
        End Function
        Public Overrides Function GetToolbar(Grid As BasicGridView) As Toolbar
            Return New ShopAukroItemToolbar(Me.Entity, Grid, Me.Database)
        End Function
    End Class
End Namespace
