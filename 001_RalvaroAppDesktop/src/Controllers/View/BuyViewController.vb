' Connects a grid of Buy records to toolbar-driven create, modify and remove actions. The
' constructor creates a primary-key resolver and a selector for the grid. Modify and remove both
' read the resolver, and the create and modify handlers report back through select requests that
' the selector applies to the grid. Every refresh request from the three handlers leaves as this
' controller's own RefreshRequest. Button clicks are handled only once GetToolBar has built and
' wired a toolbar.
Option Strict On
Option Explicit On
Option Infer Off

Imports Ralvaro.App.Desktop.Controllers.DataGridView.PrimaryKey
Imports Ralvaro.App.Desktop.Controllers.Entity
Imports Ralvaro.App.Desktop.Controls.ToolBars
Imports Ralvaro.Platform.Database

Namespace Controllers.View

	Friend Class BuyViewController
		Implements IEntityViewController

		Private ReadOnly CreateController As BuyCreateController
		Private ReadOnly ModifyController As BuyModifyHandler
		Private ReadOnly RemoveController As EntityRemoveHandler(Of Ralvaro.Platform.Database.Buy)
		Private Property ToolBar As BuyToolBar

		''' <summary>
		''' The resolver and selector are locals, kept alive only through the handlers and event
		''' subscriptions that reference them.
		''' </summary>
		Public Sub New(ByVal Grid As Windows.Forms.DataGridView)
			Dim PrimaryKeyResolver As PrimaryKeyResolver = New PrimaryKeyResolver(Grid)
			Dim PrimaryKeySelector As PrimaryKeySelector = New PrimaryKeySelector(Grid)

			CreateController = New BuyCreateController
			ModifyController = New BuyModifyHandler(PrimaryKeyResolver)
			RemoveController = New EntityRemoveHandler(Of Ralvaro.Platform.Database.Buy)(PrimaryKeyResolver)

			' A refresh from any handler is re-raised with Me, so the host can tell which view
			' needs reloading.
			AddHandler CreateController.RefreshRequest, Sub() RaiseEvent RefreshRequest(Me)
			AddHandler CreateController.SelectRequest, AddressOf PrimaryKeySelector.SelectPrimaryKey
			AddHandler ModifyController.RefreshRequest, Sub() RaiseEvent RefreshRequest(Me)
			AddHandler ModifyController.SelectRequest, AddressOf PrimaryKeySelector.SelectPrimaryKey
			AddHandler RemoveController.RefreshRequest, Sub() RaiseEvent RefreshRequest(Me)
		End Sub


		''' <summary>
		''' A new toolbar is built and subscribed on every call, and the ToolBar property is
		''' overwritten with it.
		''' </summary>
		Public Function GetToolBar() As Windows.Forms.ToolStrip Implements IEntityViewController.GetToolBar
			Dim NewToolBar As BuyToolBar = New BuyToolBar
			AddHandler NewToolBar.CreateButtonClicked, AddressOf ToolBar_CreateButtonClicked
			AddHandler NewToolBar.EditButtonClicked, AddressOf ToolBar_EditButtonClicked
			AddHandler NewToolBar.RemoveButtonClicked, AddressOf ToolBar_RemoveButtonClicked
			Me.ToolBar = NewToolBar
			Return NewToolBar
		End Function

		Public Sub HandleLoadedEvent() Implements IEntityViewController.HandleLoadedEvent
		End Sub

		''' <summary>
		''' A select request is handled as an Edit click, so it runs the modify handler for the
		''' resolved key.
		''' </summary>
		Public Sub HandleSelectRequest(ByVal e As EventArgs) Implements IEntityViewController.HandleSelectRequest
			ToolBar_EditButtonClicked(e)
		End Sub

		Private Sub ToolBar_CreateButtonClicked(ByVal e As EventArgs)
			CreateController.Create()
		End Sub

		Private Sub ToolBar_EditButtonClicked(ByVal e As EventArgs)
			ModifyController.Execute()
		End Sub

		Private Sub ToolBar_RemoveButtonClicked(ByVal e As EventArgs)
			RemoveController.Execute()
		End Sub

		Public Event RefreshRequest(ByVal Controller As IEntityViewController) Implements IEntityViewController.RefreshRequest

	End Class

End Namespace
