' Re-raises clicks on its add, edit and remove buttons as three toolbar events, passing each
' click's EventArgs through unchanged so a hosting form can respond.
Namespace Controls.ToolBars
Partial Friend Class BuyToolBar
    Inherits System.Windows.Forms.ToolStrip

    ''' <summary>
    ''' Events carry only the EventArgs, not the sender, so listeners tell the actions apart by
    ''' which event fired.
    ''' </summary>
    Public Event CreateButtonClicked(ByVal e As EventArgs)
    Public Event EditButtonClicked(ByVal e As EventArgs)
    Public Event RemoveButtonClicked(ByVal e As EventArgs)

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub tsbAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbAdd.Click
        RaiseEvent CreateButtonClicked(e)
    End Sub

    Private Sub tsbEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbEdit.Click
        RaiseEvent EditButtonClicked(e)
    End Sub

    Private Sub tsbRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbRemove.Click
        RaiseEvent RemoveButtonClicked(e)
    End Sub

End Class
End Namespace
