''' <summary>
''' Base for units of work that run synchronously and reach the user only by raising events, so
''' whoever listens decides how messages, dialogs and progress are shown. A request such as
''' ShowMessageBox raises an event and then returns the Response field. The listener must fill
''' Response by calling SetResponse before the event returns, which is why the answer is ready right
''' after RaiseEvent. RunSubTask lets a task run another task inline and forwards the child's
''' requests through its own events, handing answers back to the child, so only the outermost task
''' needs listeners.
''' </summary>
Public MustInherit Class Task

    Public MustOverride ReadOnly Property Name As String
    Public MustOverride Sub Run()

#Region "Constructors"
    Protected Sub New()

    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' Defaults to False; derived classes override it to report that they can be cancelled.
    ''' </summary>
    Public Overridable ReadOnly Property IsCancellable As Boolean
        Get
            Return False
        End Get
    End Property
#End Region

#Region "Fields"
    ''' <summary>
    ''' Holds the last value given through SetResponse; nothing here clears it between requests, so
    ''' a request may see a value left from an earlier one.
    ''' </summary>
    Private _Response As Object
#End Region

#Region "Protected Properties"
    Protected Property Response As Object
        Get
            Return _Response
        End Get
        Set(ByVal Value As Object)
            _Response = Value
        End Set
    End Property
#End Region

#Region "Customized properties"
    ''' <summary>
    ''' Declared WithEvents, but its handler is attached with AddHandler in
    ''' InitializeProgressReporter; it stays Nothing until that method runs.
    ''' </summary>
    Protected WithEvents Progress As ProgressReporter
#End Region

#Region "Events"
    ''' <summary>
    ''' Each event passes Me as Sender so a listener can tell which task asked and reply to that
    ''' instance.
    ''' </summary>
    Public Event MessageChangeRequest(ByVal Sender As Task, ByVal Parameter As String)
    Public Event MessageBoxRequest(ByVal Sender As Task, ByVal Parameter As MessageBoxRequest)
    Public Event DialogRequest(ByVal Sender As Task, ByVal Parameter As DialogRequest)
    Public Event ProgressChangeRequest(ByVal Sender As Task, ByVal Parameter As Integer)
    Public Event ProgressStyleChangeRequest(ByVal Sender As Task, ByVal Parameter As ProgressStyle)
#End Region

#Region "Event call methods"
    ''' <summary>
    ''' Shared path for both public overloads: raise the event, then convert whatever Response now
    ''' holds to MessageBoxResponse.
    ''' </summary>
    Private Function ShowMessageBox(ByVal Parameter As MessageBoxRequest) As MessageBoxResponse
        RaiseEvent MessageBoxRequest(Me, Parameter)
        Return Response
    End Function
    Private Function ShowDialog(ByVal Parameter As DialogRequest) As Object
        RaiseEvent DialogRequest(Me, Parameter)
        Return Response
    End Function
    ''' <summary>
    ''' Relays the reporter's integer progress as this task's own ProgressChangeRequest, with Me as
    ''' sender.
    ''' </summary>
    Private Sub Progress_ProgressChangeRequest(ByVal Progress As Integer)
        RaiseEvent ProgressChangeRequest(Me, Progress)
    End Sub
#End Region

#Region "SubTask events"
    Private Sub SubTask_MessageBoxRequest(ByVal Sender As Task, ByVal Parameter As MessageBoxRequest)
        ' Re-raising on this task's own event lets the request climb through every nesting level
        ' until a listener answers; the answer is then copied into the subtask so its
        ' ShowMessageBox returns it. This also overwrites this task's Response.
        Dim Response As MessageBoxResponse = ShowMessageBox(Parameter)
        Sender.SetResponse(Response)
    End Sub
    Private Sub SubTask_DialogRequest(ByVal Sender As Task, ByVal Parameter As DialogRequest)
        ' Same relay as for message boxes, but the answer may be any object the dialog produced.
        Dim Response As Object = ShowDialog(Parameter)
        Sender.SetResponse(Response)
    End Sub
    Private Sub SubTask_MessageChangeRequest(ByVal Sender As Task, ByVal Parameter As String)
        ' Message and progress changes need no answer, so they are re-raised with this task as
        ' sender, which hides the subtask from listeners.
        ChangeMessage(Parameter)
    End Sub
    Private Sub SubTask_ProgressChangeRequest(ByVal Sender As Task, ByVal Parameter As Integer)
        ChangeProgress(Parameter)
    End Sub
    Private Sub SubTask_ProgressStyleChangeRequest(ByVal Sender As Task, ByVal Parameter As ProgressStyle)
        ChangeProgressStyle(Parameter)
    End Sub

#End Region

#Region "Methods used only by derived classes"
    Protected Function ShowMessageBox(ByVal Message As String, ByVal Title As String) As MessageBoxResponse
        ' Example: ShowMessageBox("Done", "Export") asks for OK buttons with the INFO icon.
        Return ShowMessageBox(Message, Title, MessageBoxOptions.OK, MessageBoxIcon.INFO)
    End Function
    Protected Function ShowMessageBox(ByVal Message As String, ByVal Title As String, ByVal Options As MessageBoxOptions, ByVal Icon As MessageBoxIcon) As MessageBoxResponse
        Dim Request As New MessageBoxRequest
        With Request
            .Message = Message
            .Title = Title
            .Options = Options
            .Icon = Icon
            Return ShowMessageBox(Request)
        End With
    End Function
    Protected Function ShowDialog(ByVal Name As String, ByVal Model As Object) As Object
        Dim Request As New DialogRequest
        With Request
            .Name = Name
            .Model = Model
            ' Model carries data for the dialog chosen by Name; the result is whatever object the
            ' listener passed to SetResponse.
            Return ShowDialog(Request)
        End With
    End Function
    ''' <summary>
    ''' Raises the given value directly, without going through the ProgressReporter.
    ''' </summary>
    Protected Sub ChangeProgress(ByVal Value As Integer)
        RaiseEvent ProgressChangeRequest(Me, Value)
    End Sub
    Protected Sub ChangeProgressStyle(ByVal Style As ProgressStyle)
        RaiseEvent ProgressStyleChangeRequest(Me, Style)
    End Sub
    Protected Sub ChangeMessage(ByVal Message As String)
        RaiseEvent MessageChangeRequest(Me, Message)
    End Sub
    ''' <summary>
    ''' Must run before derived code uses Progress; a second call creates a new reporter and hooks
    ''' only that new one.
    ''' </summary>
    Protected Sub InitializeProgressReporter(ByVal TotalSteps As Integer)
        'Initialize progress reporting
        Progress = New ProgressReporter(TotalSteps)
        'Add event handlers
        AddHandler Progress.ProgressChangeRequest, AddressOf Progress_ProgressChangeRequest
    End Sub
    ''' <summary>
    ''' Runs the subtask synchronously. With AllowInteraction False, its requests reach no handler,
    ''' so its ShowMessageBox returns whatever Response it already holds. Handlers are removed
    ''' once the subtask finishes, so the same instance can be run again.
    ''' </summary>
    Protected Sub RunSubTask(ByVal Task As Task, Optional ByVal AllowInteraction As Boolean = True)
        'If AllowInteraction then add subordinate tasks handlers
        If AllowInteraction Then
            ' Handlers are attached before Run so every request the subtask makes while running is
            ' forwarded.
            AddHandler Task.MessageBoxRequest, AddressOf SubTask_MessageBoxRequest
            AddHandler Task.DialogRequest, AddressOf SubTask_DialogRequest
            AddHandler Task.MessageChangeRequest, AddressOf SubTask_MessageChangeRequest
            AddHandler Task.ProgressChangeRequest, AddressOf SubTask_ProgressChangeRequest
            AddHandler Task.ProgressStyleChangeRequest, AddressOf SubTask_ProgressStyleChangeRequest
        End If
        'Run subtask
        Try
            ' Runs on the caller's thread; RunSubTask returns only once the subtask's Run
            ' completes or throws.
            Task.Run()
        Finally
            ' Because removal sits in Finally, it happens even when Run throws, and the exception
            ' still reaches the caller.
            If AllowInteraction Then
                RemoveHandler Task.MessageBoxRequest, AddressOf SubTask_MessageBoxRequest
                RemoveHandler Task.DialogRequest, AddressOf SubTask_DialogRequest
                RemoveHandler Task.MessageChangeRequest, AddressOf SubTask_MessageChangeRequest
                RemoveHandler Task.ProgressChangeRequest, AddressOf SubTask_ProgressChangeRequest
                RemoveHandler Task.ProgressStyleChangeRequest, AddressOf SubTask_ProgressStyleChangeRequest
            End If
        End Try
    End Sub
#End Region

#Region "Methods called by other tasks or performer"
    ''' <summary>
    ''' Called by a listener from inside a request handler; the raising ShowMessageBox or ShowDialog
    ''' reads the value as soon as the event returns.
    ''' </summary>
    Public Sub SetResponse(ByVal Value As Object)
        Response = Value
    End Sub
#End Region

End Class
