' An integer literal. It is written as its plain decimal text, for example 42 becomes 42, with no
' quotes.
Namespace Platform.Search.Operands
Friend Class IntegerConstant
    Implements IOperand
    Public Property Value As Integer
    Public Sub New(Value As Integer)
        Me.Value = Value
    End Sub
    Public Function ToSQL() As String Implements IOperand.ToSQL
        Return Value.ToString
    End Function
End Class
End Namespace
