' Holds a product configuration's stock quantity, its quantity on ongoing purchases and its
' ongoing sale quantities. Each property only reads or writes its backing field, with no
' validation or change notification. Integer fields default to zero, and the sale sequence is
' Nothing until it is assigned.
Namespace Models
    Class ProductConfigurationQuantityModel
        Private _QuantityStock As Integer
        Private _QuantityBuyOngoing As Integer
        ''' <summary>
        ''' Unlike the two integer totals, ongoing sales are kept as a sequence of database view
        ''' rows rather than a single summed number.
        ''' </summary>
        Private _QuantitySellOngoing As IEnumerable(Of Model.Views.ProductConfigurationSellItemQuantityOngoing)

        '=============================================================================='
        Public Property QuantityStock() As Integer
            Get
                Return _QuantityStock
            End Get
            Set(ByVal value As Integer)
                _QuantityStock = value
            End Set
        End Property

        '=============================================================================='
        Public Property QuantityBuyOngoing() As Integer
            Get
                Return _QuantityBuyOngoing
            End Get
            Set(ByVal value As Integer)
                _QuantityBuyOngoing = value
            End Set
        End Property

        '=============================================================================='
        Public Property QuantitySellOngoing() As IEnumerable(Of Model.Views.ProductConfigurationSellItemQuantityOngoing)
            Get
                Return _QuantitySellOngoing
            End Get
            Set(ByVal value As IEnumerable(Of Model.Views.ProductConfigurationSellItemQuantityOngoing))
                ' Stores the sequence reference as given, so a deferred query runs only when
                ' someone enumerates it.
                _QuantitySellOngoing = value
            End Set
        End Property
    End Class
End Namespace
