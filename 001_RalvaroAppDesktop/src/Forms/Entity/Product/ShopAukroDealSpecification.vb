' Lists in one grid the sales recorded under all Aukro items of a product. GetDatasource casts the
' entity to Product and flattens each item's DealCollection into a single list.
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database

Namespace Forms.Entity.Product
    Class ShopAukroDealSpecification
        Inherits Entity.ShopAukroDealSpecification

        Sub New(Database As Model.Context, DataSource As ProductBase)
            MyBase.New(Database, DataSource)
        End Sub

        Public Overrides Function GetDatasource() As Object
            ' ToList builds the list once per call, so deals added later appear only after
            ' GetDatasource runs again.
            Return New Equin.ApplicationFramework.BindingListView(Of IntegrationAukroDeal)(DirectCast(Me.Entity, Ralvaro.Platform.Database.Product).IntegrationAukroItemCollection.SelectMany(Function(x) x.DealCollection).ToList)
        End Function
    End Class
End Namespace
