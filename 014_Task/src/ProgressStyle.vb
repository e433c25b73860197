''' <summary>
''' Progress display styles a task can request through ProgressStyleChangeRequest.
''' </summary>
Public Enum ProgressStyle

    MARQUEE

    CONTINUOUS

End Enum
