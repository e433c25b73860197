' Turns a user's search text for a view into an SQL constraint. Plain text becomes an OR of LIKE
' tests over the view's user columns. Text matching the operator grammar in ExpressionPattern is
' parsed, type-checked by ExpressionValidator and then converted to SQL. Any other text raises
' InvalidExpressionException.
Imports System.Text.RegularExpressions
Imports Ralvaro.Model

Namespace Platform.Search
Friend Class ConstraintResolver
    Const SimpleExpressionPattern As String = "^ *[\w \.\-]+ *$"
    Private ReadOnly DB As Ralvaro.Platform.Database.Context
    Private ReadOnly Parser As ExpressionParser
    Private ReadOnly Validator As ExpressionValidator
    Public Sub New(DB As Ralvaro.Platform.Database.Context)
        Me.DB = DB
        Parser = New ExpressionParser(DB)
        Validator = New ExpressionValidator(DB)
    End Sub
    Public Function Resolve(s As String, ViewName As String) As IConstraint
        ' The word test runs first. Its character set (letters, digits, underscore, space, dot,
        ' hyphen) contains none of the comparison operator characters, so text like "Novak 12"
        ' always goes to word search.
        If IsWordSearch(s) Then
            Return GetWordConstraint(s, ViewName)
        ElseIf IsExpressionSearch(s) Then
            Dim Expression As IExpression = Parser.Parse(s, ViewName)
            If Validator.Validate(Expression) Then
                Return New Constraint(Expression.ToSQL)
            Else
                Throw New Data.InvalidExpressionException
            End If
        Else
            Throw New Data.InvalidExpressionException
        End If
    End Function
    Private Function GetWordConstraint(s As String, ViewName As String) As Constraint
        ' Only columns with a ViewColumnUser entry are searched, and the Availability column is
        ' excluded. If no column qualifies, String.Join yields an empty constraint.
        Dim ColumnHeaderList As IList(Of ViewColumn) = DB.ViewColumn.Where(Function(x) x.IdView = ViewName AndAlso x.ViewColumnUser IsNot Nothing AndAlso x.Header <> "Availability").ToList
        ' Example: headers Name and City, input "Ab", full-text setting off gives LOWER(`Name`)
        ' Like 'ab%' OR LOWER(`City`) Like 'ab%'. With the setting on, each pattern also gets a
        ' leading %.
        Dim ConstraintList = ColumnHeaderList.Select(Function(x) $"LOWER(`{x.Header}`) Like '{If(DB.Setting.First.ViewFulltextSearch, "%", String.Empty)}{s.ToLower}%'")
        Return New Constraint(String.Join(" OR ", ConstraintList))
    End Function
    Private Function IsExpressionSearch(Expression As String) As Boolean
        Return Regex.IsMatch(Expression, ExpressionPattern.GetExpressionPattern)
    End Function
    Private Function IsWordSearch(Expression As String) As Boolean
        Return Regex.IsMatch(Expression, SimpleExpressionPattern)
    End Function
End Class
End Namespace
