''' <summary>
''' Lets an implementer record a history message using a given database Context.
''' </summary>
Public Interface IHistory
    Sub AddHistory(Message As String, Database As Context)
End Interface
