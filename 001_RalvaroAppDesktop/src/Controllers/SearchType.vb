Namespace Controllers

    ''' <summary>
    ''' Typ vyhledavani.
    ''' </summary>
    Public Enum SearchType

        ''' <summary>
        ''' Jednoduche vyhledavani.
        ''' </summary>
        SIMPLE

        ''' <summary>
        ''' Pokrocile vyhledavani.
        ''' </summary>
        ADVANCED

    End Enum

End Namespace
