' Checks that each comparison in a parsed search expression uses operand types its operator
' allows. Column operands report their own view column type, and constant operands are mapped from
' their class. Each operator family has a list of allowed (left type, right type) pairs, and a
' comparison is valid only if its exact ordered pair is in the list for its operator. Complex
' expressions are valid when both sides are valid.
Imports Ralvaro.App.Desktop.Platform.Search.Operands
Imports Ralvaro.Model

Namespace Platform.Search
Friend Class ExpressionValidator
    Private ReadOnly DB As Context
    ''' <summary>
    ''' Maps each constant operand class to the column type it stands for. GetOperandType uses it
    ''' for every operand that is not a Column.
    ''' </summary>
    Private ReadOnly ConstantMapping As IDictionary(Of Type, ViewColumnType)
    Private ReadOnly EqualOperatorMapping As IList(Of Tuple(Of ViewColumnType, ViewColumnType))
    Private ReadOnly NumericOperatorMapping As IList(Of Tuple(Of ViewColumnType, ViewColumnType))
    Private ReadOnly SimilarOperatorMapping As IList(Of Tuple(Of ViewColumnType, ViewColumnType))
    Public Sub New(DB As Model.Context)
        Me.DB = DB
        ConstantMapping = New Dictionary(Of Type, ViewColumnType) From {
            {GetType(BooleanConstant), ViewColumnType.Boolean},
            {GetType(IntegerConstant), ViewColumnType.Integer},
            {GetType(DecimalConstant), ViewColumnType.decimal},
            {GetType(DateConstant), ViewColumnType.date},
            {GetType(StringConstant), ViewColumnType.String}
        }


        ' Allowed pairs for = and !=. Matching types, integer with decimal in either order, and
        ' String with any type in either order are accepted. Boolean and date never pair with
        ' numbers.
        EqualOperatorMapping = New List(Of Tuple(Of ViewColumnType, ViewColumnType)) From {
            New Tuple(Of ViewColumnType, ViewColumnType)(ViewColumnType.Boolean, ViewColumnType.Boolean),
            New Tuple(Of ViewColumnType, ViewColumnType)(ViewColumnType.Boolean, ViewColumnType.String),
            New Tuple(Of ViewColumnType, ViewColumnType)(ViewColumnType.Integer, ViewColumnType.Integer),
            New Tuple(Of ViewColumnType, ViewColumnType)(ViewColumnType.Integer, ViewColumnType.decimal),
            New Tuple(Of ViewColumnType, ViewColumnType)(ViewColumnType.Integer, ViewColumnType.String),
            New Tuple(Of ViewColumnType, ViewColumnType)(ViewColumnType.decimal, ViewColumnType.Integer),
            New Tuple(Of ViewColumnType, ViewColumnType)(ViewColumnType.decimal, ViewColumnType.decimal),
            New Tuple(Of ViewColumnType, ViewColumnType)(ViewColumnType.decimal, ViewColumnType.String),
            New Tuple(Of ViewColumnType, ViewColumnType)(ViewColumnType.date, ViewColumnType.date),
            New Tuple(Of ViewColumnType, ViewColumnType)(ViewColumnType.date, ViewColumnType.String),
            New Tuple(Of ViewColumnType, ViewColumnType)(ViewColumnType.String, ViewColumnType.Boolean),
            New Tuple(Of ViewColumnType, ViewColumnType)(ViewColumnType.String, ViewColumnType.Integer),
            New Tuple(Of ViewColumnType, ViewColumnType)(ViewColumnType.String, ViewColumnType.decimal),
            New Tuple(Of ViewColumnType, ViewColumnType)(ViewColumnType.String, ViewColumnType.date),
            New Tuple(Of ViewColumnType, ViewColumnType)(ViewColumnType.String, ViewColumnType.String)
        }
        ' Allowed pairs for ordering operators. These are integer and decimal in any combination,
        ' plus date with date. String or Boolean on either side is rejected.
        NumericOperatorMapping = New List(Of Tuple(Of ViewColumnType, ViewColumnType)) From {
            New Tuple(Of ViewColumnType, ViewColumnType)(ViewColumnType.Integer, ViewColumnType.Integer),
            New Tuple(Of ViewColumnType, ViewColumnType)(ViewColumnType.Integer, ViewColumnType.decimal),
            New Tuple(Of ViewColumnType, ViewColumnType)(ViewColumnType.decimal, ViewColumnType.Integer),
            New Tuple(Of ViewColumnType, ViewColumnType)(ViewColumnType.decimal, ViewColumnType.decimal),
            New Tuple(Of ViewColumnType, ViewColumnType)(ViewColumnType.date, ViewColumnType.date)
        }
        ' Allowed pairs for ~. String may face any type on the right. On the left only Boolean,
        ' Integer or String may face a String. The list is not symmetric: date ~ String is
        ' rejected while String ~ date is accepted.
        SimilarOperatorMapping = New List(Of Tuple(Of ViewColumnType, ViewColumnType)) From {
            New Tuple(Of ViewColumnType, ViewColumnType)(ViewColumnType.Boolean, ViewColumnType.Boolean),
            New Tuple(Of ViewColumnType, ViewColumnType)(ViewColumnType.Boolean, ViewColumnType.String),
            New Tuple(Of ViewColumnType, ViewColumnType)(ViewColumnType.Integer, ViewColumnType.Integer),
            New Tuple(Of ViewColumnType, ViewColumnType)(ViewColumnType.Integer, ViewColumnType.String),
            New Tuple(Of ViewColumnType, ViewColumnType)(ViewColumnType.String, ViewColumnType.Boolean),
            New Tuple(Of ViewColumnType, ViewColumnType)(ViewColumnType.String, ViewColumnType.Integer),
            New Tuple(Of ViewColumnType, ViewColumnType)(ViewColumnType.String, ViewColumnType.decimal),
            New Tuple(Of ViewColumnType, ViewColumnType)(ViewColumnType.String, ViewColumnType.date),
            New Tuple(Of ViewColumnType, ViewColumnType)(ViewColumnType.String, ViewColumnType.String)
        }
    End Sub
    ''' <summary>
    ''' Only compare and complex expressions are handled. Any other IExpression implementation
    ''' throws NotImplementedException instead of returning False.
    ''' </summary>
    Public Function Validate(Expression As IExpression) As Boolean
        If TypeOf Expression Is CompareExpression Then
            Return Validate(DirectCast(Expression, CompareExpression))
        ElseIf TypeOf Expression Is ComplexExpression Then
            Return Validate(DirectCast(Expression, ComplexExpression))
        Else
            Throw New NotImplementedException
        End If
    End Function
    Public Function Validate(Expression As CompareExpression) As Boolean
        ' Example: an Integer column with ">" against DecimalConstant gives (Integer, decimal),
        ' which is in the numeric list, so the result is True. A String column with "<" returns
        ' False.
        Select Case Expression.ExpressionOperator
            Case CompareOperatorType.Equal, CompareOperatorType.NotEqual
                Return ValidateEqual(Expression.Operand1, Expression.Operand2)
            Case CompareOperatorType.Greater, CompareOperatorType.GreaterOrEqual, CompareOperatorType.Less, CompareOperatorType.LessOrEqual
                Return ValidateNumeric(Expression.Operand1, Expression.Operand2)
            Case CompareOperatorType.Similar
                Return ValidateSimilar(Expression.Operand1, Expression.Operand2)
            Case Else
                Return False
        End Select
    End Function
    Public Function Validate(Expression As ComplexExpression) As Boolean
        ' And, unlike AndAlso, evaluates both sides. The right operand is therefore always
        ' validated, and can throw, even when the left one already failed.
        Return Validate(Expression.Operand1) And Validate(Expression.Operand2)
    End Function
    ''' <summary>
    ''' A constant class missing from ConstantMapping makes the dictionary indexer throw
    ''' KeyNotFoundException. Every new operand class must therefore be added there.
    ''' </summary>
    Private Function GetOperandType(Operand As IOperand) As ViewColumnType
        If TypeOf Operand Is Column Then
            Return DirectCast(Operand, Column).Type
        Else
            Return Me.ConstantMapping(Operand.GetType)
        End If
    End Function
    Private Function ValidateEqual(Operand1 As IOperand, Operand2 As IOperand) As Boolean
        Dim Operand1Type As ViewColumnType = GetOperandType(Operand1)
        Dim Operand2Type As ViewColumnType = GetOperandType(Operand2)

        ' Order matters: the left operand's type is matched against Item1 and the right operand's
        ' type against Item2.
        Return EqualOperatorMapping.Any(Function(x) x.Item1 = Operand1Type AndAlso x.Item2 = Operand2Type)
    End Function
    Private Function ValidateNumeric(operand1 As IOperand, operand2 As IOperand) As Boolean
        Dim Operand1Type As ViewColumnType = GetOperandType(operand1)
        Dim Operand2Type As ViewColumnType = GetOperandType(operand2)

        ' Dates pass here only against dates, so a date column compared with a StringConstant
        ' using "<" fails.
        Return NumericOperatorMapping.Any(Function(x) x.Item1 = Operand1Type AndAlso x.Item2 = Operand2Type)
    End Function
    Private Function ValidateSimilar(Operand1 As IOperand, Operand2 As IOperand) As Boolean
        Dim Operand1Type As ViewColumnType = GetOperandType(Operand1)
        Dim Operand2Type As ViewColumnType = GetOperandType(Operand2)

        ' Same ordered lookup as above, so swapping the operands of a ~ comparison can change the
        ' result.
        Return SimilarOperatorMapping.Any(Function(x) x.Item1 = Operand1Type AndAlso x.Item2 = Operand2Type)
    End Function
End Class
End Namespace
