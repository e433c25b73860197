''' <summary>
''' Measures elapsed wall-clock time of named actions, and lets the same name be timed repeatedly.
''' StartAction records a UTC start time in Actions. StopAction turns it into a duration appended to
''' that name's list in Result and frees the name. ToString renders every recorded duration. A name
''' must be stopped before it can be started again.
''' </summary>
Public Class TimeMeter

    Private Const ActionExistsMessage As String = "Action already exists."
    Private Const ActionNotExistsMessage As String = "Action doesn't exist."

    ''' <summary>
    ''' Open actions only, name to start time; an entry exists between StartAction and StopAction.
    ''' </summary>
    Private Actions As New Dictionary(Of String, Date)
    ''' <summary>
    ''' Completed durations per name, kept in the order the stops happened.
    ''' </summary>
    Private Result As New Dictionary(Of String, List(Of TimeSpan))

    Public Sub StartAction(ByVal Action As String)
        ' Starting a name that is already running throws instead of resetting its start time.
        If Not Actions.ContainsKey(Action) Then
            Actions.Add(Action, Date.UtcNow)
        Else
            Throw New Exception(ActionExistsMessage)
        End If
    End Sub

    Public Sub StopAction(ByVal Action As String)
        'Stop Actions
        Dim StartTime As Date
        Try
            ' A missing key makes Item throw, which is reported as the not-exists message.
            StartTime = Actions.Item(Action)
        Catch ex As Exception
            Throw New Exception(ActionNotExistsMessage)
        End Try
        ' UTC avoids jumps from daylight saving changes; a start at 10:00:00.000 and stop at
        ' 10:00:01.500 gives 00:00:01.5.
        Dim TotalTime As TimeSpan = Date.UtcNow - StartTime
        'Save result
        Try
            If Not Result.ContainsKey(Action) Then Result.Add(Action, New List(Of TimeSpan))
            ' The list is created on the first stop of a name, so later runs of that name
            ' accumulate in it.
            Result.Item(Action).Add(TotalTime)
        Catch ex As Exception
            Throw New Exception(ActionExistsMessage)
        End Try
        'Remove action
        Actions.Remove(Action)
    End Sub

    Public Overrides Function ToString() As String
        Dim Text As String = String.Empty
        For Each Entry As KeyValuePair(Of String, List(Of TimeSpan)) In Result
            'Action
            Text = Text & Entry.Key
            'Time
            For Each Duration As TimeSpan In Entry.Value
                ' Format c gives values like 00:00:01.5000000; a name timed twice yields the name,
                ' a tab, the first duration, a tab, the second duration.
                Text = Text & vbTab & Duration.ToString("c")
            Next
            'Newline
            Text = Text & vbNewLine
        Next
        Return Text
    End Function

End Class
