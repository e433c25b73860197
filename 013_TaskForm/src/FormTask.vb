Imports System.Windows.Forms

Public MustInherit Class FormTask
    Inherits Task

    Public Event FileDialogRequest(Sender As FormTask, Dialog As FileDialog)

    ''' <summary>
    ''' Forwards a nested task's file-dialog request up through this task's own ShowFileDialog and
    ''' passes the result back to the requesting sub-task with SetResponse, so requests climb any
    ''' depth of nesting.
    ''' </summary>
    Private Sub SubTask_ShowFileDialogRequest(ByVal Sender As Task, ByVal Parameter As FileDialog)
        Dim Response As DialogResult = ShowFileDialog(Parameter)
        Sender.SetResponse(Response)
    End Sub

    Protected Function ShowFileDialog(Dialog As FileDialog) As DialogResult
        RaiseEvent FileDialogRequest(Me, Dialog)
        ' RaiseEvent runs its handlers synchronously, so Response is read only after every handler
        ' has returned. The handler in RunnableFormTask blocks until an answer arrives.
        Return Response
    End Function

    Protected Sub RunSubTask(Task As FormTask, Optional AllowInteraction As Boolean = True)
        If AllowInteraction Then
            ' The handler is attached only when interaction is allowed. A sub-task run without
            ' interaction has no route to a dialog.
            AddHandler Task.FileDialogRequest, AddressOf SubTask_ShowFileDialogRequest
        End If
        Try
            MyBase.RunSubTask(Task, AllowInteraction)
        Finally
            ' This runs in Finally so the sub-task is unhooked even when it throws and does not
            ' keep forwarding requests to this parent.
            If AllowInteraction Then
                RemoveHandler Task.FileDialogRequest, AddressOf SubTask_ShowFileDialogRequest
            End If
        End Try
    End Sub
End Class
