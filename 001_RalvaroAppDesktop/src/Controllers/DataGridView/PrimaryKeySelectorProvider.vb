' Chooses the key selector for a grid by view name. The invoice and shop product views get
' composite-key selectors, and any other name gets the default Id selector. Each call builds a new
' selector.
Imports Ralvaro.App.Desktop.Controllers.DataGridView.PrimaryKey
Imports Ralvaro.App.Desktop.Controllers.DataGridView.PrimaryKey.Entity

Namespace Controllers.DataGridView
    Class PrimaryKeySelectorProvider

        Private ReadOnly Grid As System.Windows.Forms.DataGridView
        ''' <summary>
        ''' The lambdas read Grid only when invoked, after the constructor has assigned it, even
        ''' though this initializer runs first.
        ''' </summary>
        Private ReadOnly OverrideMapping As IDictionary(Of String, Func(Of IPrimaryKeySelector)) = New Dictionary(Of String, Func(Of IPrimaryKeySelector)) From {
            {"invoice", Function() New InvoicePrimaryKeySelector(Grid)},
            {"integration_shop_opencart_product", Function() New ShopProductPrimaryKeySelector(Grid)}
        }

        Sub New(Grid As System.Windows.Forms.DataGridView)
            Me.Grid = Grid
        End Sub

        Public Function Provide(ViewName As String) As IPrimaryKeySelector
            If OverrideMapping.ContainsKey(ViewName) Then
                Return OverrideMapping(ViewName).Invoke
            End If

            Return New PrimaryKeySelector(Grid)
        End Function

    End Class
End Namespace
