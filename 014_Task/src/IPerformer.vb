''' <summary>
''' Contract for an object that accepts tasks and can cancel all of them.
''' </summary>
Public Interface IPerformer


    Sub AddTask(ByVal Task As Task)

    Sub CancelAll()

End Interface
