' Describes a text element in a template tree: font settings, an X/Y position, alignment, the
' string with an optional suffix and width, and a link to its parent.
Imports Ralvaro.App.Desktop.Model.Extension

Namespace Platform.Drawing.Legacy.Template
    Class Text
        Implements IFont, IPosition, IChildNode

        Public Property FontFamily As System.Drawing.FontFamily Implements IFont.FontFamily
        ''' <summary>
        ''' FontSize and FontWeight are nullable and stay Nothing until set, while X and Y default
        ''' to 0.
        ''' </summary>
        Public Property FontSize As Single? Implements IFont.FontSize
        Public Property FontWeight As FontStyle? Implements IFont.FontWeight
        Public Property X As Integer Implements IPosition.X
        Public Property Y As Integer Implements IPosition.Y
        Public Property Align As StringAlignment
        Public Property Suffix As String
        Public Property Value As String
        ''' <summary>
        ''' Nullable, so it is Nothing unless a width is set; no default is applied here.
        ''' </summary>
        Public Property Width As Integer?
        Public Property Parent As INode Implements IChildNode.Parent

    End Class
End Namespace
