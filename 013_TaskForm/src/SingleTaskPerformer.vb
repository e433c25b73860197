Imports System.ComponentModel
Imports System.Windows.Forms

''' <summary>
''' Runs one task on a BackgroundWorker while a modal PerformerForm is shown. Requests the task
''' raises on the worker thread are sent through ReportProgress and handled in
''' Worker_ProgressChanged on the UI side.
''' </summary>
Public Class SingleTaskPerformer
    Implements IDisposable

    ''' <summary>
    ''' Carries the requesting task alongside an untyped payload, so the UI-side handler knows which
    ''' task to call SetResponse on.
    ''' </summary>
    Private Class RequestParameter
        Public Property Task As RunnableTask
        Public Property Parameter As Object
        Public Sub New(ByVal Task As RunnableTask, ByVal Parameter As Object)
            Me.Task = Task
            Me.Parameter = Parameter
        End Sub
    End Class

    ''' <summary>
    ''' These values travel in the ProgressPercentage slot of ReportProgress rather than as
    ''' percentages. For example, CHANGE_PROGRESS is 3 and is cast back to RequestType on arrival.
    ''' </summary>
    Private Enum RequestType
        SHOW_MESSAGEBOX
        SHOW_FILEDIALOG
        SHOW_USERDIALOG
        CHANGE_PROGRESS
        CHANGE_PROGRESSTYLE
        CHANGE_MESSAGE
    End Enum

    Private WithEvents Form As PerformerForm
    Private WithEvents Worker As BackgroundWorker

    ''' <summary>
    ''' Copied from the task when it starts. It is read by the UI-side cancel handler and by the
    ''' worker-side progress handler.
    ''' </summary>
    Private IsCancellable As Boolean

    Public Sub New()
        Form = New PerformerForm
        Worker = New BackgroundWorker
        ' ReportProgress and CancelAsync throw InvalidOperationException unless these two flags
        ' are set.
        Worker.WorkerReportsProgress = True
        Worker.WorkerSupportsCancellation = True
    End Sub

    Public Sub RunTask(ByVal Task As Task)
        Dim RunnableTask As New RunnableTask(Task)
        RunTask(RunnableTask)
    End Sub

    ''' <summary>
    ''' The compiler picks this overload when the argument's static type is FormTask. It adds the
    ''' file-dialog route on top of the common requests.
    ''' </summary>
    Public Sub RunTask(ByVal Task As FormTask)
        Dim RunnableTask As New RunnableFormTask(Task)
        AddHandler RunnableTask.FileDialogRequest, AddressOf Task_FileDialogRequest
        RunTask(RunnableTask)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
        Worker.Dispose()
    End Sub

    Private Sub RunTask(Task As RunnableTask)
        ' Handlers are attached before RunWorkerAsync so no request raised early in Run is lost.
        AddHandler Task.DialogRequest, AddressOf Task_DialogRequest
        AddHandler Task.MessageChangeRequest, AddressOf Task_MessageChangeRequest
        AddHandler Task.MessageBoxRequest, AddressOf Task_MessageBoxRequest
        AddHandler Task.ProgressChangeRequest, AddressOf Task_ProgressChangeRequest
        AddHandler Task.ProgressStyleChangeRequest, AddressOf Task_ProgressStyleChangeRequest
        IsCancellable = Task.IsCancellable
        Worker.RunWorkerAsync(Task)
        Form.Text = Task.Name
        ' ShowDialog blocks the caller until RunWorkerCompleted sets DialogResult. Its message
        ' loop is what delivers ProgressChanged and RunWorkerCompleted to this thread.
        Form.ShowDialog()
    End Sub

    Private Sub Worker_DoWork(sender As Object, e As DoWorkEventArgs) Handles Worker.DoWork
        ' Anything Run throws, CancelException included, ends the worker and arrives in
        ' RunWorkerCompleted as e.Error.
        DirectCast(e.Argument, RunnableTask).Run()
    End Sub

    Private Sub Worker_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles Worker.ProgressChanged
        Dim Request As RequestType = CType(e.ProgressPercentage, RequestType)
        Dim Parameter As RequestParameter = CType(e.UserState, RequestParameter)
        Select Case Request
            Case RequestType.CHANGE_MESSAGE

            Case RequestType.CHANGE_PROGRESS
                ' ProgressBar.Value throws ArgumentOutOfRangeException for values outside Minimum
                ' to Maximum.
                Form.Progress.Value = CInt(Parameter.Parameter)
            Case RequestType.CHANGE_PROGRESSTYLE
                ' A style value not listed here leaves the bar's style unchanged.
                Select Case CType(Parameter.Parameter, ProgressStyle)
                    Case ProgressStyle.MARQUEE
                        Form.Progress.Style = ProgressBarStyle.Marquee
                    Case ProgressStyle.CONTINUOUS
                        Form.Progress.Style = ProgressBarStyle.Continuous
                End Select
            Case RequestType.SHOW_FILEDIALOG
                Dim Response As DialogResult = ShowFileDialog(DirectCast(Parameter.Parameter, FileDialog))
                ' SetResponse hands the answer back to the task. For file dialogs,
                ' RunnableFormTask is blocked in ResponseSet.WaitOne until this point.
                Parameter.Task.SetResponse(Response)
            Case RequestType.SHOW_MESSAGEBOX
                Dim Response As MessageBoxResponse = ShowMessageBox(DirectCast(Parameter.Parameter, MessageBoxRequest))
                Parameter.Task.SetResponse(Response)
            Case RequestType.SHOW_USERDIALOG
                Dim Response As Object = ShowUserDialog(DirectCast(Parameter.Parameter, DialogRequest))
                Parameter.Task.SetResponse(Response)
        End Select
    End Sub

    Private Sub Worker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles Worker.RunWorkerCompleted
        ' CancelException is how a cancelled task unwinds, so it is not reported as an error.
        If e.Error IsNot Nothing AndAlso Not TypeOf e.Error Is CancelException Then
            MessageBox.Show(e.Error.Message, "Chyba", MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End If
        ' Mono re-enables the windows a modal dialog disabled only when DialogResult ends it, not Hide.
        Form.DialogResult = DialogResult.OK
    End Sub

    Private Function ShowMessageBox(Request As MessageBoxRequest) As MessageBoxResponse
        Dim MessageBoxButtons As MessageBoxButtons
        ' An Options value not listed leaves MessageBoxButtons at its default of 0, which is OK.
        ' An Icon value not listed likewise leaves MessageBoxIcon at None.
        Select Case Request.Options
            Case MessageBoxOptions.YESNO
                MessageBoxButtons = MessageBoxButtons.YesNo
            Case MessageBoxOptions.OK
                MessageBoxButtons = MessageBoxButtons.OK
            Case MessageBoxOptions.OKCANCEL
                MessageBoxButtons = MessageBoxButtons.OKCancel
        End Select
        Dim MessageBoxIcon As System.Windows.Forms.MessageBoxIcon
        Select Case Request.Icon
            Case Global.Task.MessageBoxIcon.FAULT
                MessageBoxIcon = System.Windows.Forms.MessageBoxIcon.Error
            Case Global.Task.MessageBoxIcon.INFO
                MessageBoxIcon = System.Windows.Forms.MessageBoxIcon.Information
            Case Global.Task.MessageBoxIcon.QUESTION
                MessageBoxIcon = System.Windows.Forms.MessageBoxIcon.Question
            Case Global.Task.MessageBoxIcon.ALERT
                MessageBoxIcon = System.Windows.Forms.MessageBoxIcon.Warning
        End Select
        Dim Response As DialogResult = MessageBox.Show(Request.Message, Request.Title, MessageBoxButtons, MessageBoxIcon)
        Select Case Response
            Case DialogResult.Yes
                ShowMessageBox = MessageBoxResponse.YES
            Case DialogResult.No
                ShowMessageBox = MessageBoxResponse.NO
            Case DialogResult.Cancel
                ShowMessageBox = MessageBoxResponse.CANCEL
            ' Any other result, such as DialogResult.OK, is reported as OK.
            Case Else
                ShowMessageBox = MessageBoxResponse.OK
        End Select
    End Function

    Private Function ShowFileDialog(Dialog As FileDialog) As DialogResult
        Return Dialog.ShowDialog()
    End Function

    ''' <summary>
    ''' This is the override point for custom dialogs. The base version returns Nothing, and that
    ''' becomes the task's response.
    ''' </summary>
    Protected Overridable Function ShowUserDialog(Dialog As DialogRequest) As Object
        Return Nothing
    End Function

    Private Sub Task_ProgressChangeRequest(Sender As RunnableTask, Parameter As Integer)
        ' CancelAsync only sets CancellationPending. The task actually stops when its next
        ' progress report throws here on the worker thread. For example, after Cancel is clicked,
        ' the following progress update unwinds Run.
        If Worker.CancellationPending AndAlso IsCancellable Then
            Throw New CancelException
        End If
        ' ReportProgress returns at once, and the value is applied later on the UI thread.
        Worker.ReportProgress(RequestType.CHANGE_PROGRESS, New RequestParameter(Sender, Parameter))
    End Sub

    Private Sub Task_ProgressStyleChangeRequest(Sender As RunnableTask, Parameter As ProgressStyle)
        Worker.ReportProgress(RequestType.CHANGE_PROGRESSTYLE, New RequestParameter(Sender, Parameter))
    End Sub

    Private Sub Task_MessageBoxRequest(Sender As RunnableTask, Parameter As MessageBoxRequest)
        Worker.ReportProgress(RequestType.SHOW_MESSAGEBOX, New RequestParameter(Sender, Parameter))
    End Sub

    Private Sub Task_MessageChangeRequest(Sender As RunnableTask, Parameter As String)
        Worker.ReportProgress(RequestType.CHANGE_MESSAGE, New RequestParameter(Sender, Parameter))
    End Sub

    Private Sub Task_DialogRequest(Sender As RunnableTask, Parameter As DialogRequest)
        Worker.ReportProgress(RequestType.SHOW_USERDIALOG, New RequestParameter(Sender, Parameter))
    End Sub

    Private Sub Task_FileDialogRequest(Sender As RunnableTask, Dialog As FileDialog)
        Worker.ReportProgress(RequestType.SHOW_FILEDIALOG, New RequestParameter(Sender, Dialog))
    End Sub

    Private Sub Form_CancelRequested() Handles Form.CancelRequested
        ' Cancel only asks the worker to stop. The form stays open until RunWorkerCompleted closes
        ' it.
        If IsCancellable Then
            Worker.CancelAsync()
        Else
            MessageBox.Show("Běžící úlohu není možné přerušit, počkejte prosím na její dokončení.", "Varování", MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
        End If
    End Sub

End Class
