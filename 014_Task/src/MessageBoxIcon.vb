''' <summary>
''' Icon kinds a task can ask for when requesting a message box.
''' </summary>
Public Enum MessageBoxIcon

    INFO

    QUESTION

    ALERT

    FAULT

End Enum
