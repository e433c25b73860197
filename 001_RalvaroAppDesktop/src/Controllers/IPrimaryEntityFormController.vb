Imports WinFormToolkit

Namespace Controllers

    Friend Interface IPrimaryEntityFormController(Of TModel)
        Inherits IFormController(Of DialogResult, TModel)

        Delegate Sub FormClosedEventHandler(ByVal Result As DialogResult)

        Sub Focus()
        ''' <summary>
        ''' Shadows hides the inherited Show, so which Show runs depends on the reference's declared
        ''' type.
        ''' </summary>
        Shadows Sub Show(ByVal Model As TModel)

    End Interface

End Namespace
