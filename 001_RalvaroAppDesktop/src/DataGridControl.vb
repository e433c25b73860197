''' <summary>
''' Declares a class with no members of its own.
''' </summary>
Public Class DataGridControl

End Class
