' A decimal literal. Invariant culture keeps the separator a dot, so 12.5 renders as 12.5 and not
' 12,5 under comma cultures.
Imports System.Globalization

Namespace Platform.Search.Operands
Friend Class DecimalConstant : Implements IOperand
    Public Property Value As Decimal
    Public Sub New(Value As Decimal)
        Me.Value = Value
    End Sub
    Public Function ToSQL() As String Implements IOperand.ToSQL
        Return Value.ToString(CultureInfo.InvariantCulture)
    End Function
End Class
End Namespace
