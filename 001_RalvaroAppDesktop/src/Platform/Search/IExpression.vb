' A search expression that renders itself as an SQL string.
Namespace Platform.Search

    Friend Interface IExpression

        Function ToSQL() As String

    End Interface

End Namespace
