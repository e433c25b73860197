''' <summary>
''' Turns counted steps into whole percentages and raises ProgressChangeRequest only when the value
''' rises. Each NextStep computes CurrentStep / TotalSteps * 100 and rounds it with Convert.ToInt32,
''' so three steps report 33, 67, then 100. A step rounding to 0 raises nothing, and a total of zero
''' makes the conversion throw OverflowException.
''' </summary>
Public Class ProgressReporter

#Region "Event Definitions"
    Public Event ProgressChangeRequest(Progress As Integer)
#End Region

#Region "Properties"

    Private Property TotalSteps As Integer

    Private Property CurrentStep As Integer

    Private Property CurrentProgress As Integer
#End Region

#Region "Constructors"

    Public Sub New(TotalSteps As Integer)
        Me.TotalSteps = TotalSteps
        Me.CurrentStep = 0
    End Sub

#End Region

#Region "Methods"

    Public Sub NextStep()

        Me.CurrentStep = Me.CurrentStep + 1

        Dim NextProgress As Integer = System.Convert.ToInt32(Me.CurrentStep / Me.TotalSteps * 100)
        If NextProgress > Me.CurrentProgress Then
            Me.CurrentProgress = NextProgress
            RaiseEvent ProgressChangeRequest(NextProgress)
        End If
    End Sub

#End Region

End Class
