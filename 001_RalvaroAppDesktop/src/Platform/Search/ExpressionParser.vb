' Turns a search string into an expression tree for a given view, using the regular expressions
' from ExpressionPattern. Parse reads the first comparison, then folds each trailing
' operator-and-comparison capture onto it. The two expression parsers pull operators and operands
' from named match groups. ParseOperand resolves each operand to a column of the view or to a
' typed constant.
Imports System.Text.RegularExpressions

Namespace Platform.Search
    Friend Class ExpressionParser

        Private ReadOnly DB As Model.Context
        Sub New(DB As Model.Context)
            Me.DB = DB
        End Sub

        Public Function Parse(s As String, ViewName As String) As IExpression
            Dim MatchExpression As Match = Regex.Match(s, ExpressionPattern.GetExpressionPattern)
            Dim CompareExpressionGroup As Group = MatchExpression.Groups("CompareExpression")
            Dim ComplexExpressionGroup As Group = MatchExpression.Groups("ComplexExpression")
            Dim Result As IExpression = ParseCompareExpression(CompareExpressionGroup.Value, ViewName)

            ' The tree grows to the left: with captures C1 and C2, the result is C2 wrapping (C1
            ' wrapping the first comparison), so it nests in written order.
            If ComplexExpressionGroup.Success Then
                For Each ComplexExpression As Capture In ComplexExpressionGroup.Captures
                    Dim Expression As ComplexExpression = ParseComplexExpression(ComplexExpression.Value, ViewName)
                    Expression.Operand1 = Result
                    Result = Expression
                Next
            End If

            Return Result
        End Function

        Private Function ParseCompareExpression(s As String, ViewName As String) As CompareExpression
            Dim MatchCompareExpression As Match = Regex.Match(s, ExpressionPattern.GetCompareExpressionGroup(True))
            Dim CompareOperator As String = MatchCompareExpression.Groups("CompareOperator").Value
            ' The pattern must yield at least two Operand captures, or indexing throws. Single
            ' throws unless exactly one listed operator has this text.
            Dim FirstOperand As String = MatchCompareExpression.Groups("Operand").Captures(0).Value
            Dim SecondOperand As String = MatchCompareExpression.Groups("Operand").Captures(1).Value

            Return New CompareExpression With {
                .ExpressionOperator = ExpressionPattern.CompareOperatorList.Single(Function(x) x.Value = CompareOperator).Key,
                .Operand1 = ParseOperand(FirstOperand, ViewName),
                .Operand2 = ParseOperand(SecondOperand, ViewName)
            }
        End Function

        ''' <summary>
        ''' The same capture text is used to read the operator and, through ParseCompareExpression,
        ''' to find the comparison inside it. Operand1 is left for Parse to fill.
        ''' </summary>
        Private Function ParseComplexExpression(s As String, ViewName As String) As ComplexExpression
            Dim MatchComplexExpression As Match = Regex.Match(s, ExpressionPattern.GetComplexExpressionGroup(True))
            Dim ComplexOperator As String = MatchComplexExpression.Groups("ComplexOperator").Value

            Return New ComplexExpression With {
                .ExpressionOperator = ExpressionPattern.ComplexOperatorList.Single(Function(x) x.Value = ComplexOperator).Key,
                .Operand2 = ParseCompareExpression(s, ViewName)
            }
        End Function

        Private Function ParseOperand(Operand As String, ViewName As String) As IOperand

            ' Column headers match case-insensitively within the view, so two headers that differ
            ' only in case make SingleOrDefault throw.
            Dim Column As Model.ViewColumn = DB.ViewColumn.SingleOrDefault(Function(x) x.IdView = ViewName AndAlso x.Header.ToLower = Operand.ToLower)

            If Column IsNot Nothing Then
                Return New Operands.Column With {
                    .Header = Column.Header,
                    .Type = Column.Type
                }

            Else
                ' Constants are tried from narrowest to widest: "5" becomes an integer, "5.5" a
                ' decimal, then dates and true/false are tried, and any other text becomes a
                ' string constant. Decimal and date parsing follow the current culture.
                Dim IntegerValue As Integer
                If Integer.TryParse(Operand, IntegerValue) Then Return New Operands.IntegerConstant(IntegerValue)

                Dim DecimalValue As Decimal
                If Decimal.TryParse(Operand, DecimalValue) Then Return New Operands.DecimalConstant(DecimalValue)

                Dim DateValue As Date
                If Date.TryParse(Operand, DateValue) Then Return New Operands.DateConstant(DateValue)

                Dim BooleanValue As Boolean
                If Boolean.TryParse(Operand, BooleanValue) Then Return New Operands.BooleanConstant(BooleanValue)

                Return New Operands.StringConstant(Operand)
            End If

        End Function

    End Class
End Namespace
