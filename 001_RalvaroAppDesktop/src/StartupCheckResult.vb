''' <summary>
''' Immutable result, set once at construction, telling startup whether it may continue.
''' </summary>
Public Class StartupCheckResult
    Public ReadOnly Property CanContinue As Boolean

    Public Sub New(ByVal CanContinue As Boolean)
        Me.CanContinue = CanContinue
    End Sub
End Class
