Namespace Controllers.Form

    ''' <summary>
    ''' Metody zmeny ceny.
    ''' </summary>
    Public Enum PriceChangeMethod

        ''' <summary>
        ''' Declaration order makes AbsoluteValue 0, AbsoluteChange 1 and RelativeChange 2.
        ''' </summary>
        AbsoluteValue

        AbsoluteChange

        RelativeChange

    End Enum

End Namespace
