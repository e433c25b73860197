' An operand of a search condition that renders itself as SQL text.
Namespace Platform.Search

    Friend Interface IOperand

        Function ToSQL() As String

    End Interface

End Namespace
