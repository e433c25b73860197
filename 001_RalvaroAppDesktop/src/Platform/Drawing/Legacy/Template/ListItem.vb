' Describes one list entry in a template tree, carrying font settings, a height and its own child
' nodes, and linking back to its parent through Parent.
Imports Ralvaro.App.Desktop.Model.Extension

Namespace Platform.Drawing.Legacy.Template
    Class ListItem
        Implements IFont, IChildNode

        Public Property FontFamily As System.Drawing.FontFamily Implements IFont.FontFamily
        Public Property FontSize As Single? Implements IFont.FontSize
        Public Property FontWeight As FontStyle? Implements IFont.FontWeight
        Public Property Parent As INode Implements IChildNode.Parent
        Public Property Height As Integer

        Public Property Elements As IList(Of INode)

        Public Sub New()
            ' Created here so callers can add to Elements straight away without a null check.
            Elements = New List(Of INode)
        End Sub

    End Class

End Namespace
