Namespace Platform.Drawing.Legacy.Template

    ''' <summary>
    ''' Rozhrani pro text s definovanym fontem.
    ''' </summary>
    Friend Interface IFont

        ''' <summary>
        ''' Rodina fontu.
        ''' </summary>
        Property FontFamily As FontFamily

        ''' <summary>
        ''' Velikost textu.
        ''' </summary>
        Property FontSize As Nullable(Of Single)

        ''' <summary>
        ''' Sila fontu.
        ''' </summary>
        Property FontWeight As Nullable(Of FontStyle)

    End Interface

End Namespace
