' Temporary: stands in for Controllers/View/SellViewController.vb, which stays out of the build until
' issue 11 brings its module in (ViewController names every view's controller). The grid shows the
' view's rows without the module's toolbar. Delete this file when the real one comes back.
Namespace Controllers.View
    Friend Class SellViewController
        Implements IEntityViewController

        Public Event RefreshRequest(ByVal Sender As IEntityViewController) Implements IEntityViewController.RefreshRequest

        Public Sub New(ByVal Grid As Windows.Forms.DataGridView)
        End Sub

        Public Function GetToolBar() As ToolStrip Implements IEntityViewController.GetToolBar
            Return Nothing
        End Function

        Public Sub HandleLoadedEvent() Implements IEntityViewController.HandleLoadedEvent
        End Sub

        Public Sub HandleSelectRequest(ByVal e As EventArgs) Implements IEntityViewController.HandleSelectRequest
        End Sub
    End Class
End Namespace
