Namespace Controllers.Form
    Partial Friend Class IntegrationAukroOfferFormController

        ''' <summary>
        ''' The quantity the property panel shows: the offer's own, else (following the stock) the
        ''' product's available quantity, or 1 without a product, as when the stock box is unticked.
        ''' </summary>
        Private Function GetQuantityView() As Integer
            If Model.Quantity.HasValue Then Return Model.Quantity.Value
            Return If(Model.Product Is Nothing, 1, CInt(Model.Product.QuantityAvailable))
        End Function

    End Class
End Namespace
