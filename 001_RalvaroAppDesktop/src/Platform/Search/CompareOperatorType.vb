' Comparison operators for search conditions, from equality and ordering to Similar.
Namespace Platform.Search

    Friend Enum CompareOperatorType

        Equal
        Greater
        GreaterOrEqual
        Less
        LessOrEqual
        NotEqual
        ' Podobne
        Similar

    End Enum

End Namespace
