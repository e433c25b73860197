''' <summary>
''' Declares a parameterless Initialize routine for the types that implement it.
''' </summary>
Public Interface IInitializable
    Sub Initialize()
End Interface
