''' <summary>
''' An Exception subclass adding no members, so only its type distinguishes it.
''' </summary>
Public Class CancelException
    Inherits Exception

End Class
