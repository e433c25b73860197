' Reports whether a sale lacks parameters by combining a sale-level swatch check with a
' configuration check over its items; each stage short-circuits, so later checks run only when
' earlier ones return False.
Namespace Platform.Entity.Sell
    Friend Class MissingParameterQueryHandler

        Public Function Execute(Sell As Ralvaro.Platform.Database.Sell) As Boolean

            Return HasMissingSwatches(Sell) OrElse HasMissingConfiguration(Sell)

        End Function

        Private Function HasMissingConfiguration(Sell As Ralvaro.Platform.Database.Sell) As Boolean

            ' An item whose product allows configuration and whose QuantityWithoutUnit is above
            ' zero, for example 2, makes this True at once, and the configuration swatch check is
            ' skipped.
            Return Sell.ItemCollection.Any(Function(x) x.Product IsNot Nothing AndAlso
                                                       x.Product.AllowConfiguration AndAlso
                                                       x.QuantityWithoutUnit > 0) OrElse HasMissingConfigurationSwatches(Sell)

        End Function

        Private Function HasMissingConfigurationSwatches(Sell As Ralvaro.Platform.Database.Sell) As Boolean

            ' Flattens the configurations of items whose product allows configuration and stops at
            ' the first one reported as missing swatches.
            Return Sell.ItemCollection.Where(Function(x) x.Product IsNot Nothing AndAlso
                                                         x.Product.AllowConfiguration).SelectMany(Function(x) x.ConfigurationCollection).Any(Function(x) HasMissingSwatches(x.ProductConfiguration))

        End Function

        Private Function HasMissingSwatches(Sell As Ralvaro.Platform.Database.Sell) As Boolean

            Return Nothing

        End Function

        Private Function HasMissingSwatches(Configuration As Ralvaro.Platform.Database.ProductConfiguration) As Boolean

            Return Nothing

        End Function

    End Class
End Namespace
