''' <summary>
''' Changes an implementer's status to an untyped new value, using a Context.
''' </summary>
Public Interface IStatus
    Sub ChangeStatus(NewStatus As Object, Database As Context)
End Interface
