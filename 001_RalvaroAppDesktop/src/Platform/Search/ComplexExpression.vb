' Joins an earlier expression and one more comparison with AND or OR into SQL text. Operand1 may
' itself be a ComplexExpression, so a chain renders as one flat string with no parentheses added.
Imports System
Imports System.Collections.Generic

Namespace Platform.Search
    Friend Class ComplexExpression
        Implements IExpression

        Private ReadOnly OperatorMapping As IDictionary(Of ComplexOperatorType, String) = New Dictionary(Of ComplexOperatorType, String) From {
            {ComplexOperatorType.And, "AND"},
            {ComplexOperatorType.Or, "OR"}
        }

        Public Property Operand1 As IExpression
        Public Property ExpressionOperator As ComplexOperatorType
        Public Property Operand2 As CompareExpression

        Public Function ToSQL() As String Implements IExpression.ToSQL
            Return String.Format("{0} {1} {2}", Operand1.ToSQL, OperatorMapping(ExpressionOperator), Operand2.ToSQL)
        End Function

    End Class
End Namespace
