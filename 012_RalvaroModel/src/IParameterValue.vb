''' <summary>
''' Exposes a value as a single settable string property.
''' </summary>
Public Interface IParameterValue
    Property Value As String
End Interface
