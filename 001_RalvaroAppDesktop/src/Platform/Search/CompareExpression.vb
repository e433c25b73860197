' Renders one comparison of two operands as SQL text in the form operand, operator, operand, with
' the operator symbol taken from OperatorMapping.
Imports System
Imports System.Collections.Generic

Namespace Platform.Search
    Friend Class CompareExpression
        Implements IExpression

        Private ReadOnly OperatorMapping As IDictionary(Of CompareOperatorType, String) = New Dictionary(Of CompareOperatorType, String) From {
            {CompareOperatorType.Equal, "="},
            {CompareOperatorType.Greater, ">"},
            {CompareOperatorType.GreaterOrEqual, ">="},
            {CompareOperatorType.Less, "<"},
            {CompareOperatorType.LessOrEqual, "<="},
            {CompareOperatorType.NotEqual, "!="},
            {CompareOperatorType.Similar, "LIKE"}
        }

        Public Property Operand1 As IOperand
        Public Property ExpressionOperator As CompareOperatorType
        Public Property Operand2 As IOperand

        Public Function ToSQL() As String Implements IExpression.ToSQL
            Dim Operand1SQL As String = GetOperandSQL(Operand1)
            Dim Operand2SQL As String = GetOperandSQL(Operand2)

            ' An operator missing from OperatorMapping throws KeyNotFoundException.
            Return String.Format("{0} {1} {2}", Operand1SQL, OperatorMapping(ExpressionOperator), Operand2SQL)
        End Function

        Public Function GetOperandSQL(Operand As IOperand) As String
            Dim OperandSQL As String

            ' For Similar, non-column operands become LIKE patterns wrapped in percent signs. The
            ' integer 42 gives '%42%', and the string O'Brien gives '%O''Brien%' once quotes are
            ' doubled. Any other constant type throws NotImplementedException. Columns, and every
            ' other operator, use the operand's own ToSQL.
            If (ExpressionOperator = CompareOperatorType.Similar) AndAlso (Not TypeOf Operand Is Operands.Column) Then
                If TypeOf Operand Is Operands.IntegerConstant Then
                    OperandSQL = String.Format("'%{0}%'", DirectCast(Operand, Operands.IntegerConstant).Value)
                ElseIf TypeOf Operand Is Operands.StringConstant Then
                    OperandSQL = String.Format("'%{0}%'", Replace(DirectCast(Operand, Operands.StringConstant).Value, "'", "''"))
                Else
                    Throw New NotImplementedException
                End If
            Else
                OperandSQL = Operand.ToSQL
            End If

            Return OperandSQL
        End Function

    End Class
End Namespace
