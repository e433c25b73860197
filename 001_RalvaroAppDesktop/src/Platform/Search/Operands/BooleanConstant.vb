' A Boolean literal in a search expression; it is rendered for SQL as 0 for False and 1 for True.
Namespace Platform.Search.Operands
Friend Class BooleanConstant
    Implements IOperand
    Public Property Value As Boolean
    Public Sub New(Value As Boolean)
        Me.Value = Value
    End Sub
    Public Function ToSQL() As String Implements IOperand.ToSQL
        Return If(Value = False, "0", "1")
    End Function
End Class
End Namespace
