' A named parameter bound to a Control, with Load and Save steps for its state.
Namespace Controls

    Friend Interface IViewParameter

        ReadOnly Property Name() As String
        ReadOnly Property Control() As Control

        Sub Load()
        Sub Save()

    End Interface

End Namespace
