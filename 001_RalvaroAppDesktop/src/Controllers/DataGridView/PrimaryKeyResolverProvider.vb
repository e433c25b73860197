Imports Ralvaro.App.Desktop.Controllers.DataGridView.PrimaryKey
Imports Ralvaro.App.Desktop.Controllers.DataGridView.PrimaryKey.Entity

Namespace Controllers.DataGridView
    ''' <summary>
    ''' Counterpart of PrimaryKeySelectorProvider: gives the key resolver that reads the key of a
    ''' view's rows.
    ''' </summary>
    Class PrimaryKeyResolverProvider

        Private ReadOnly Grid As System.Windows.Forms.DataGridView

        ''' <summary>
        ''' Factories, as in PrimaryKeySelectorProvider. The Aukro views have Int64 ids, which the
        ''' default resolver's Int32 cannot hold.
        ''' </summary>
        Private ReadOnly OverrideMapping As IDictionary(Of String, Func(Of IPrimaryKeyResolver)) = New Dictionary(Of String, Func(Of IPrimaryKeyResolver)) From {
            {"invoice", Function() New InvoicePrimaryKeyResolver(Grid)},
            {"integration_shop_opencart_product", Function() New ShopProductPrimaryKeyResolver(Grid)},
            {"shop_aukro_item", Function() New IntegrationAukroPrimaryKeyResolver(Grid)},
            {"shop_aukro_deal", Function() New IntegrationAukroPrimaryKeyResolver(Grid)}
        }

        Sub New(Grid As System.Windows.Forms.DataGridView)
            Me.Grid = Grid
        End Sub

        ''' <summary>
        ''' Unlisted views get the single-column Id resolver.
        ''' </summary>
        Public Function Provide(ViewName As String) As IPrimaryKeyResolver
            If OverrideMapping.ContainsKey(ViewName) Then
                Return OverrideMapping(ViewName).Invoke
            End If

            Return New PrimaryKeyResolver(Grid)
        End Function

    End Class
End Namespace
