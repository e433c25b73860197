' Supplies "shop_aukro_offer" as the entity type that the shared Aukro item toolbar passes to the
' assign and remove helpers, so items are linked to an offer.
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database

Namespace Forms.Entity.Shop.AukroOffer
    Class ShopAukroItemToolbar
        Inherits Entity.ShopAukroItemToolbar

        Sub New(Entity As Object, Grid As BasicGridView, Database As Model.Context)
            MyBase.New(Entity, Grid, Database)
        End Sub

        Protected Overrides ReadOnly Property EntityType As String
            Get
                Return "shop_aukro_offer"
            End Get
        End Property
    End Class
End Namespace
