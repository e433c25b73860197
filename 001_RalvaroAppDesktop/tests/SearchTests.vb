Imports Ralvaro.App.Desktop
Imports Ralvaro.App.Desktop.Platform.Search

''' <summary>
''' The search box's expressions: word search, comparisons joined left to right, and the
''' checks that turn bad input away.
''' </summary>
Public Class SearchTests
    Implements IDisposable

    Private ReadOnly DB As RalvaroContext

    Public Sub New()
        TestDatabase.Use()
        DB = New RalvaroContext
    End Sub

    <Fact>
    Public Sub WordSearchLooksForThePrefixInEveryShownColumn()
        Dim Sql As String = New ConstraintResolver(DB).Resolve("Šroub", "product").ToSQL()

        Assert.Contains("LOWER(`Title`) Like '", Sql)
        Assert.Contains("šroub%'", Sql)
        Assert.Contains(" OR LOWER(`Code`) Like ", Sql)
    End Sub

    <Fact>
    Public Sub ComparisonsBecomeSqlOnTheViewColumns()
        Dim Resolver As New ConstraintResolver(DB)

        Assert.Equal("Id >= 5", Resolver.Resolve("id >= 5", "product").ToSQL())
        Assert.Equal("Title LIKE '%abc%'", Resolver.Resolve("Title ~ abc", "product").ToSQL())
        Assert.Equal("Place != 'A1'", Resolver.Resolve("Place != A1", "product").ToSQL())
    End Sub

    ''' <summary>
    ''' AND and OR have one precedence: the chain folds from the left, so "a OR b AND c" is
    ''' (a OR b) AND c, and the SQL keeps the order written.
    ''' </summary>
    <Fact>
    Public Sub ChainsFoldFromTheLeft()
        Dim Expression = DirectCast(New ExpressionParser(DB).Parse("Id = 1 OR Id = 2 AND Enabled = true", "product"), ComplexExpression)

        Assert.Equal(ComplexOperatorType.And, Expression.ExpressionOperator)
        Assert.Equal(ComplexOperatorType.Or, DirectCast(Expression.Operand1, ComplexExpression).ExpressionOperator)
        Assert.Equal("Id = 1 OR Id = 2 AND Enabled = 1", Expression.ToSQL())
    End Sub

    <Theory>
    <InlineData("Id >")>
    <InlineData("Id = = 5")>
    <InlineData("Id = 5 AND")>
    <InlineData("Id > abc")>
    <InlineData("Enabled > 1")>
    Public Sub InvalidInputIsRefused(Input As String)
        Assert.Throws(Of Data.InvalidExpressionException)(Function() New ConstraintResolver(DB).Resolve(Input, "product"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        DB.Dispose()
    End Sub

End Class
