''' <summary>
''' Holds an SQL fragment given at construction and returns it unchanged from both ToString and
''' ToSQL.
''' </summary>
Public Class Constraint
    Implements IConstraint

    Private Value As String

    Public Sub New(Value As String)
        Me.Value = Value
    End Sub

    Public Overrides Function ToString() As String
        Return Value
    End Function

    Public Function ToSQL() As String Implements IConstraint.ToSQL
        Return Value
    End Function

End Class
