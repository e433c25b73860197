Namespace Controls

    ''' <summary>
    ''' Button split in two: the main part raises ButtonClick, the narrow arrow part on the right
    ''' opens the ContextMenuStrip below the button.
    ''' </summary>
    Public Class SplitButton
        Inherits Button

        Private Const SplitWidth As Integer = 16

        Private ArrowClicked As Boolean

        Public Event ButtonClick(sender As Object, e As EventArgs)

        ' Names of the images for each state; the button has no image list, so they only name them.
        Public Property NormalImage As String
        Public Property HoverImage As String
        Public Property ClickedImage As String
        Public Property DisabledImage As String
        Public Property FocusedImage As String

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            ArrowClicked = e.Button = MouseButtons.Left AndAlso e.X >= Width - SplitWidth
            MyBase.OnMouseDown(e)
        End Sub

        ''' <summary>
        ''' PerformClick and the keyboard come here without a mouse press, so they count as the main
        ''' part.
        ''' </summary>
        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)

            If ArrowClicked Then
                ArrowClicked = False
                If ContextMenuStrip IsNot Nothing Then
                    ContextMenuStrip.Show(Me, New Point(0, Height))
                End If
            Else
                RaiseEvent ButtonClick(Me, e)
            End If
        End Sub

        Protected Overrides Sub OnPaint(pevent As PaintEventArgs)
            MyBase.OnPaint(pevent)

            Dim Left As Integer = Width - SplitWidth
            Dim Middle As Integer = Height \ 2
            pevent.Graphics.DrawLine(SystemPens.ControlDark, Left, 4, Left, Height - 5)
            pevent.Graphics.FillPolygon(If(Enabled, SystemBrushes.ControlText, SystemBrushes.GrayText), {
                New Point(Left + 4, Middle - 1), New Point(Left + 11, Middle - 1), New Point(Left + 7, Middle + 3)})
        End Sub

    End Class

End Namespace
