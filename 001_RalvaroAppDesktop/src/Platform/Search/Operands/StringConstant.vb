' A text literal. Null becomes '', backslashes are doubled and single quotes doubled, so O'Brien
' becomes 'O''Brien'.
Namespace Platform.Search.Operands
Friend Class StringConstant
    Implements IOperand
    Public Property Value As String
    Public Sub New(Value As String)
        Me.Value = Value
    End Sub
    Public Function ToSQL() As String Implements IOperand.ToSQL
        Return $"'{If(Value, String.Empty).Replace("\", "\\").Replace("'", "''")}'"
    End Function
End Class
End Namespace
