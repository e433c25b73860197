Namespace Platform.Drawing.Legacy.Template

    ''' <summary>
    ''' Pozice prvku.
    ''' </summary>
    Friend Interface IPosition

        ''' <summary>
        ''' Pozice X (0,0 je left-top).
        ''' </summary>
        Property X As Integer

        ''' <summary>
        ''' Pozice Y (0,0 je left-top).
        ''' </summary>
        Property Y As Integer

    End Interface

End Namespace
