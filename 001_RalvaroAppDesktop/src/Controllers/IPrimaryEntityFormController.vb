Imports WinFormToolkit

Namespace Controllers

    Friend Interface IPrimaryEntityFormController(Of TModel)
        Inherits IFormController(Of DialogResult, TModel)

        Delegate Sub FormClosedEventHandler(ByVal Result As DialogResult)

        ''' <summary>
        ''' Raised when a window opened by Show has closed, after its changes are saved or reverted.
        ''' </summary>
        Event FormClosed As FormClosedEventHandler

        Sub Focus()
        ''' <summary>
        ''' Shadows hides the inherited Show, so which Show runs depends on the reference's declared
        ''' type.
        ''' </summary>
        Shadows Sub Show(ByVal Model As TModel)

    End Interface

End Namespace
