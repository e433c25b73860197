' Provides a view controller for shop_aukro_deal rows that supports editing only. It has no
' toolbar, and a select request opens the helper's edit form for the grid, raising a refresh only
' when that returns True.
Option Strict On
Option Explicit On
Option Infer Off

Namespace Controllers.View

	Friend Class IntegrationAukroDealViewController
		Implements IEntityViewController

		Private ReadOnly Grid As Windows.Forms.DataGridView

		Public Sub New(ByVal Grid As Windows.Forms.DataGridView)
			Me.Grid = Grid
		End Sub

		''' <summary>
		''' Returns Nothing, so the host receives no toolbar for this view.
		''' </summary>
		Public Function GetToolBar() As Windows.Forms.ToolStrip Implements IEntityViewController.GetToolBar
			Return Nothing
		End Function

		Public Sub HandleLoadedEvent() Implements IEntityViewController.HandleLoadedEvent
		End Sub

		''' <summary>
		''' A False result from EditForm skips the refresh.
		''' </summary>
		Public Sub HandleSelectRequest(ByVal e As EventArgs) Implements IEntityViewController.HandleSelectRequest
			If Helpers.AdvancedGridViewHelper.EditForm("shop_aukro_deal", Grid) Then
				RaiseEvent RefreshRequest(Me)
			End If
		End Sub

		Public Event RefreshRequest(ByVal Controller As IEntityViewController) Implements IEntityViewController.RefreshRequest

	End Class

End Namespace
