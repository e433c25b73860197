''' <summary>
''' Answers a message box request can produce, handed back to the task through SetResponse.
''' </summary>
Public Enum MessageBoxResponse

    YES

    NO

    CANCEL

    OK

End Enum
