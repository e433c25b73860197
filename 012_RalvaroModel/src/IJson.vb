''' <summary>
''' Declares one ToJSON method, returning an Object, for implementing types to supply.
''' </summary>
Public Interface IJson

    Function ToJSON() As Object

End Interface
