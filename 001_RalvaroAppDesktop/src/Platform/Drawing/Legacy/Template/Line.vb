' Describes a line segment in a template node tree, with two endpoints, a colour and an optional
' width.
Imports Ralvaro.App.Desktop.Model.Extension

Namespace Platform.Drawing.Legacy.Template
    Class Line
        Implements IChildNode

        ''' <summary>
        ''' Both points start at 0,0, so a line left unset has zero length.
        ''' </summary>
        Public Property StartPoint As Point = New Point(0, 0)
        Public Property EndPoint As Point = New Point(0, 0)
        Public Property Color As Color = color.Black
        Public Property Width As Integer?
        Public Property Parent As INode Implements IChildNode.Parent

    End Class
End Namespace
