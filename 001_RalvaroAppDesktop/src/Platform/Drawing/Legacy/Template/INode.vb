Namespace Platform.Drawing.Legacy.Template

    ''' <summary>
    ''' Uzel sablony; spolecny zaklad podrizenych uzlu a elementu stranky.
    ''' </summary>
    Friend Interface INode
    End Interface

End Namespace
