' A date literal. It is written as a quoted yyyy-MM-dd string, so any time of day in Value is
' dropped.
Namespace Platform.Search.Operands
Friend Class DateConstant
    Implements IOperand
    Public Property Value As Date
    Public Sub New(Value As Date)
        Me.Value = Value
    End Sub
    Public Function ToSQL() As String Implements IOperand.ToSQL
        Return $"'{Value.ToString("yyyy-MM-dd")}'"
    End Function
End Class
End Namespace
