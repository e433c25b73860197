Imports System.Windows.Forms

Friend Class RunnableFormTask
    Inherits RunnableTask

    Public Event FileDialogRequest(Sender As RunnableTask, Parameter As FileDialog)

    ''' <summary>
    ''' When run by SingleTaskPerformer this executes on the worker thread. It marks the task
    ''' REQUESTING, raises the request, blocks on ResponseSet until the UI side answers, then
    ''' returns to RUNNING.
    ''' </summary>
    Private Sub Task_FileDialogRequest(Sender As Task, Parameter As FileDialog)
        _Status = RunnableTaskStatus.REQUESTING
        RaiseEvent FileDialogRequest(Me, Parameter)
        ResponseSet.WaitOne()
        _Status = RunnableTaskStatus.RUNNING
    End Sub

    Public Sub New(ByVal Task As FormTask)
        MyBase.New(Task)
        ' The wrapper subscribes once, in the constructor, for the lifetime of the wrapped task.
        AddHandler Task.FileDialogRequest, AddressOf Task_FileDialogRequest
    End Sub

End Class
