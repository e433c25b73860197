''' <summary>
''' Button sets a task can ask for in a message box; OK is the default.
''' </summary>
Public Enum MessageBoxOptions

    OK

    YESNO

    OKCANCEL

End Enum
