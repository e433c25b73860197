Namespace Platform.Drawing.Legacy.Template

    ''' <summary>
    ''' Podrizeny uzel.
    ''' </summary>
    Friend Interface IChildNode
        Inherits INode

        ''' <summary>
        ''' Nadrazeny uzel.
        ''' </summary>
        Property Parent As INode

    End Interface

End Namespace
