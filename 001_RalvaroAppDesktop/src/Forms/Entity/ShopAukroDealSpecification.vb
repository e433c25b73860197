' Base for grids of completed Aukro sales. It fixes the Czech title, the view name and a
' ShopAukroDealToolbar, while subclasses choose through GetDatasource whose deals are listed.
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database

Namespace Forms.Entity
    MustInherit Class ShopAukroDealSpecification
        Inherits Specification

        Public Overrides ReadOnly Property Title As String
            Get
                Return "Realizované prodeje na Aukro.cz"
            End Get
        End Property
        Public Overrides ReadOnly Property ViewName As String
            Get
                Return "product_shop_aukro_deal"
            End Get
        End Property

        ''' <summary>
        ''' DataSource becomes Entity, and subclasses cast it back in GetDatasource, so it must
        ''' match the type they expect.
        ''' </summary>
        Sub New(Database As Model.Context, DataSource As Object)
            MyBase.New(Database, DataSource)
        End Sub

        Public Overrides Function GetToolbar(Grid As BasicGridView) As Toolbar
            Return New ShopAukroDealToolbar(Me.Entity, Grid, Me.Database)
        End Function
    End Class
End Namespace
