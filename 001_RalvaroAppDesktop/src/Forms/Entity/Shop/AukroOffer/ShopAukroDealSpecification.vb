' Shows in one grid, for one Aukro offer, the deals of every item in that offer. Each item's
' DealCollection is flattened into a single list that is rebuilt on each GetDatasource call.
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database

Namespace Forms.Entity.Shop.AukroOffer
    Class ShopAukroDealSpecification
        Inherits Entity.ShopAukroDealSpecification

        Sub New(Database As Model.Context, DataSource As IntegrationAukroOffer)
            MyBase.New(Database, DataSource)
        End Sub

        Public Overrides Function GetDatasource() As Object
            Return New Equin.ApplicationFramework.BindingListView(Of IntegrationAukroDeal)(DirectCast(Me.Entity, IntegrationAukroOffer).Items.SelectMany(Function(x) x.DealCollection).ToList)
        End Function
    End Class
End Namespace
