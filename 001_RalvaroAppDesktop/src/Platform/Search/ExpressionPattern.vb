' Builds the regular expressions that define the search expression grammar. A comparison is
' operand, comparison operator, operand. A complex part is AND or OR followed by a comparison that
' must end the input. The operator texts come from two shared dictionaries filled by the shared
' constructor. Patterns are rebuilt from them on every call, so changing a dictionary changes
' later patterns.
Namespace Platform.Search
Friend Class ExpressionPattern
    Public Shared Property CompareOperatorList As IDictionary(Of CompareOperatorType, String)
    Public Shared Property ComplexOperatorList As IDictionary(Of ComplexOperatorType, String)
    Private Shared ReadOnly Property CompareOperator As String
        Get
            Dim Result As String = Nothing

            ' Example: "(=|>|>=|<|<=|!=|~)". For "a >= 5" the engine first tries ">". The operand
            ' class cannot match "=", so it backtracks to ">=".
            Result = String.Join("|", CompareOperatorList.Values)
            Return String.Format("({0})", Result)
        End Get
    End Property
    Private Shared ReadOnly Property CompareOperatorGroup As String
        Get
            Return String.Format("(?<{0}>{1})", Group.CompareOperator, CompareOperator)
        End Get
    End Property
    Private Shared ReadOnly Property ComplexOperator As String
        Get
            Dim Result As String = Nothing

            Result = String.Join("|", ComplexOperatorList.Values)
            Return String.Format("({0})", Result)
        End Get
    End Property
    Private Shared ReadOnly Property ComplexOperatorGroup As String
        Get
            Return String.Format("(?<{0}>{1})", Group.ComplexOperator, ComplexOperator)
        End Get
    End Property

    Private Shared ReadOnly Property Operand As String
        Get
            ' An operand is a run of word characters, dots and square brackets. Spaces, quotes and
            ' operator characters cannot appear inside it.
            Return "[\w\.\[\]]+"
        End Get
    End Property
    Private Shared ReadOnly Property OperandGroup As String
        Get
            Return String.Format("(?<{0}>{1})", Group.Operand, Operand)
        End Get
    End Property

    Shared Sub New()
        CompareOperatorList = New Dictionary(Of CompareOperatorType, String) From {
            {CompareOperatorType.Equal, "="},
            {CompareOperatorType.Greater, ">"},
            {CompareOperatorType.GreaterOrEqual, ">="},
            {CompareOperatorType.Less, "<"},
            {CompareOperatorType.LessOrEqual, "<="},
            {CompareOperatorType.NotEqual, "!="},
            {CompareOperatorType.Similar, "~"}
        }
        ComplexOperatorList = New Dictionary(Of ComplexOperatorType, String) From {
            {ComplexOperatorType.And, "AND"},
            {ComplexOperatorType.Or, "OR"}
        }
    End Sub
    Public Shared Function GetExpressionPattern() As String
        ' The regex is case-sensitive by default, so only uppercase AND and OR are accepted.
        ' Example: "Price > 5 AND Qty < 3" matches: the comparison takes "Price > 5", and after
        ' one space the complex group takes "AND Qty < 3" up to the end.
        Return String.Format("^ *{0}( {1}*)* *$", GetCompareExpressionGroup(False), GetComplexExpressionGroup(False))
    End Function
    Public Shared Function GetCompareExpressionGroup(InnerGroup As Boolean) As String
        ' With InnerGroup True, the operands and operator are also captured as named groups. With
        ' False, only the whole comparison is captured.
        Dim OperandPattern = If(InnerGroup, OperandGroup, Operand)
        Dim OperatorPattern = If(InnerGroup, CompareOperatorGroup, CompareOperator)
        Return String.Format("(?<{0}>{1})", Group.CompareExpression, GetCompareExpression(OperandPattern, OperatorPattern))
    End Function
    Public Shared Function GetComplexExpressionGroup(InnerGroup As Boolean) As String
        Dim OperandPattern As String = Nothing
        Dim OperatorPattern As String = Nothing
        ' The comparison inside a complex part is never split into named groups, whatever
        ' InnerGroup is.
        OperandPattern = GetCompareExpression(Operand, CompareOperator)
        OperatorPattern = If(InnerGroup, ComplexOperatorGroup, ComplexOperator)
        ' The trailing $ means the complex group only matches when its comparison reaches the end
        ' of the input.
        Return String.Format("(?<{0}>{1})$", Group.ComplexExpression, GetComplexExpression(OperandPattern, OperatorPattern))
    End Function
    Private Shared Function GetCompareExpression(OperandPattern As String, OperatorPattern As String) As String
        Return String.Format("{0} *{1} *{2}", OperandPattern, OperatorPattern, OperandPattern)
    End Function
    Private Shared Function GetComplexExpression(CompareExpressionPattern As String, OperatorPattern As String) As String
        Return String.Format("{0} *{1}", OperatorPattern, CompareExpressionPattern)
    End Function
    ''' <summary>
    ''' Names of the regex capture groups. CompareExpression and ComplexExpression are always
    ''' emitted. CompareOperator, ComplexOperator and Operand appear only when InnerGroup is True.
    ''' </summary>
    Public Class Group
        Public Const CompareOperator As String = "CompareOperator"
        Public Const CompareExpression As String = "CompareExpression"
        Public Const ComplexOperator As String = "ComplexOperator"
        Public Const ComplexExpression As String = "ComplexExpression"
        Public Const Operand As String = "Operand"
    End Class
End Class
End Namespace
