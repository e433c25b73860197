' Pairs a price change method with its amount. The constructor sets both, and both stay publicly
' settable afterwards.
Imports Ralvaro.Platform.Database

Namespace Controllers.Form
    Public Class IntegrationAukroOfferPriceModificationInstruction

        Public Property Method As PriceChangeMethod
        Public Property Value As Decimal

        Public Sub New(Method As PriceChangeMethod, Value As Decimal)
            Me.Method = Method
            Me.Value = Value
        End Sub

    End Class
End Namespace
