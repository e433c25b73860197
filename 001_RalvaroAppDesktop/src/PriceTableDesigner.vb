''' <summary>
''' Restricts a control in the Windows Forms designer so it can be moved but resized only from its
''' left and right edges. The top and bottom sizing handles are withheld.
''' </summary>
Class PriceTableDesigner
    Inherits System.Windows.Forms.Design.ControlDesigner
    Private Sub New()
        AutoResizeHandles = True
    End Sub
    Public Overrides ReadOnly Property SelectionRules() As System.Windows.Forms.Design.SelectionRules
        Get
            Return System.Windows.Forms.Design.SelectionRules.Moveable Or _
            System.Windows.Forms.Design.SelectionRules.LeftSizeable Or _
            System.Windows.Forms.Design.SelectionRules.RightSizeable
        End Get
    End Property
End Class
