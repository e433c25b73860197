' Base for grids of Aukro items listed for sale, fixing the Czech title and the view name.
' Subclasses supply the data source and a toolbar that carries their own entity type.
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database

Namespace Forms.Entity
    MustInherit Class ShopAukroItemSpecification
        Inherits Specification

        Public Overrides ReadOnly Property Title As String
            Get
                Return "Vystavené předměty na Aukro.cz"
            End Get
        End Property
        Public Overrides ReadOnly Property ViewName As String
            Get
                Return "product_shop_aukro_item"
            End Get
        End Property

        Sub New(Database As Model.Context, DataSource As Object)
            MyBase.New(Database, DataSource)
        End Sub
    End Class
End Namespace
