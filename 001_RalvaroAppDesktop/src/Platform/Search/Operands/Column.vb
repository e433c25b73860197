' A view column operand. Its Type feeds the validator's type rules, and its SQL form is the bare
' Header text without quoting.
Imports Ralvaro.Model

Namespace Platform.Search.Operands
Friend Class Column
    Implements IOperand
    Public Property Header As String
    Public Property Type As ViewColumnType
    Public Function ToSQL() As String Implements IOperand.ToSQL
        Return Header
    End Function
End Class
End Namespace
