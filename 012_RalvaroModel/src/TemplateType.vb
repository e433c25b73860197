''' <summary>
''' Shared string names for template types, XLS and XML. They are settable properties, not
''' constants.
''' </summary>
Public Class TemplateType
    Shared Property XLS As String = "XLS"
    Shared Property XML As String = "XML"
End Class
