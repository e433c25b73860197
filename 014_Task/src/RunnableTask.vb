' Wraps a Task, gives it a new Guid, and tracks its lifecycle status while relaying each of the
' task's events with itself as sender. Run calls the wrapped task's Run and records FINISHED, or
' FAILED if it throws. When the task raises a dialog or message-box request, the handler marks the
' status REQUESTING and blocks the raising thread. It stays blocked until SetResponse passes a
' value to the task and releases the wait.
Imports System.Threading
Public Class RunnableTask

#Region "Event Definitions"

    Public Event DialogRequest(Sender As RunnableTask, Parameter As DialogRequest)

    Public Event MessageChangeRequest(Sender As RunnableTask, Parameter As String)

    Public Event MessageBoxRequest(Sender As RunnableTask, Parameter As MessageBoxRequest)

    Public Event ProgressChangeRequest(Sender As RunnableTask, Parameter As Integer)

    Public Event ProgressStyleChangeRequest(Sender As RunnableTask, Parameter As ProgressStyle)

#End Region

#Region "Fields"
    ''' <summary>
    ''' Auto-reset, so each Set releases one waiting request and the event closes again. A Set with
    ''' no waiter stays signalled, so the next wait passes at once.
    ''' </summary>
    Protected ResponseSet As New Threading.AutoResetEvent(False)
#End Region

#Region "Properties"
    Private WithEvents Task As Task

    Public ReadOnly Property ID As Guid
        Get
            Return _ID
        End Get
    End Property
    Private Property _ID As Guid

    Public ReadOnly Property Status As RunnableTaskStatus
        Get
            Return _Status
        End Get
    End Property
    Protected Property _Status As RunnableTaskStatus

    Public ReadOnly Property Name As String
        Get
            Return Task.Name
        End Get
    End Property

    Public ReadOnly Property IsCancellable As Boolean
        Get
            Return Task.IsCancellable
        End Get
    End Property
#End Region

#Region "Constructors"
    Public Sub New(Task As Task)
        Me.Task = Task
        Me._ID = Guid.NewGuid
        Me._Status = RunnableTaskStatus.PENDING
    End Sub
#End Region

#Region "Task Event Handlers"
    Private Sub Task_DialogRequest(Sender As Task, Parameter As DialogRequest) Handles Task.DialogRequest
        Me._Status = RunnableTaskStatus.REQUESTING
        RaiseEvent DialogRequest(Me, Parameter)
        ' The handler only returns after SetResponse has given the task its value and signalled
        ' this event.
        Me.ResponseSet.WaitOne()
        Me._Status = RunnableTaskStatus.RUNNING
    End Sub

    Private Sub Task_MessageChangeRequest(Sender As Task, Parameter As String) Handles Task.MessageChangeRequest
        RaiseEvent MessageChangeRequest(Me, Parameter)
    End Sub

    Private Sub Task_MessageBoxRequest(Sender As Task, Parameter As MessageBoxRequest) Handles Task.MessageBoxRequest
        Me._Status = RunnableTaskStatus.REQUESTING
        RaiseEvent MessageBoxRequest(Me, Parameter)
        Me.ResponseSet.WaitOne()
        Me._Status = RunnableTaskStatus.RUNNING
    End Sub

    Private Sub Task_ProgressChangeRequest(Sender As Task, Parameter As Integer) Handles Task.ProgressChangeRequest
        RaiseEvent ProgressChangeRequest(Me, Parameter)
    End Sub

    Private Sub Task_ProgressStyleChangeRequest(Sender As Task, Parameter As ProgressStyle) Handles Task.ProgressStyleChangeRequest
        RaiseEvent ProgressStyleChangeRequest(Me, Parameter)
    End Sub

#End Region

#Region "Methods"
    Public Sub Run()
        Me._Status = RunnableTaskStatus.RUNNING
        Try
            Me.Task.Run()
            Me._Status = RunnableTaskStatus.FINISHED
        Catch ex As Exception
            Me._Status = RunnableTaskStatus.FAILED
            ' The exception still reaches the caller after FAILED has been recorded.
            Throw ex
        End Try
    End Sub

    Public Sub SetResponse(Value As Object)
        Me.Task.SetResponse(Value)
        Me._Status = RunnableTaskStatus.RUNNING
        ' Signalled last, after the value has been handed to the task, so the released request can
        ' already see its response.
        Me.ResponseSet.Set()
    End Sub
#End Region

End Class
