''' <summary>
''' States a runnable task may be in, from pending through finished, cancelled or failed.
''' </summary>
Public Enum RunnableTaskStatus

    PENDING

    RUNNING

    REQUESTING

    FINISHED

    CANCELLED

    FAILED

End Enum
