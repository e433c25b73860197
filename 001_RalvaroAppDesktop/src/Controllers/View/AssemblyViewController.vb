' Connects a grid of assemblies to toolbar-driven create, modify and remove actions. The
' constructor builds one primary-key resolver and one selector over the grid. It gives the
' resolver to the modify and remove handlers and routes their refresh and select events back out,
' so the hosting view reloads and reselects rows. Toolbar buttons reach the handlers only after
' GetToolBar has wired them.
Option Strict On
Option Explicit On
Option Infer Off

Imports Ralvaro.App.Desktop.Controllers.DataGridView.PrimaryKey
Imports Ralvaro.App.Desktop.Controllers.Entity
Imports Ralvaro.App.Desktop.Controls.ToolBars
Imports Ralvaro.Platform.Database

Namespace Controllers.View

	Friend Class AssemblyViewController
		Implements IEntityViewController

		Private ReadOnly CreateController As AssemblyCreateController
		Private ReadOnly ModifyController As AssemblyModifyController
		Private ReadOnly RemoveController As EntityRemoveHandler(Of Assembly)
		Private Property ToolBar As AssemblyToolBar

		''' <summary>
		''' Modify and remove share one resolver, so both act on whichever row the resolver reports
		''' for the grid.
		''' </summary>
		Public Sub New(ByVal Grid As Windows.Forms.DataGridView)
			Dim PrimaryKeyResolver As PrimaryKeyResolver = New PrimaryKeyResolver(Grid)
			Dim PrimaryKeySelector As PrimaryKeySelector = New PrimaryKeySelector(Grid)

			CreateController = New AssemblyCreateController
			ModifyController = New AssemblyModifyController(PrimaryKeyResolver)
			RemoveController = New EntityRemoveHandler(Of Assembly)(PrimaryKeyResolver)

			' Refresh requests are re-raised with Me as the argument, ignoring the source event's
			' parameters, so listeners know which view controller asked.
			AddHandler CreateController.RefreshRequest, Sub() RaiseEvent RefreshRequest(Me)
			AddHandler CreateController.SelectRequest, AddressOf PrimaryKeySelector.SelectPrimaryKey
			AddHandler ModifyController.RefreshRequest, Sub() RaiseEvent RefreshRequest(Me)
			AddHandler ModifyController.SelectRequest, AddressOf PrimaryKeySelector.SelectPrimaryKey
			AddHandler RemoveController.RefreshRequest, Sub() RaiseEvent RefreshRequest(Me)
		End Sub


		''' <summary>
		''' Each call creates and wires a new toolbar, and the ToolBar property keeps only the
		''' latest one.
		''' </summary>
		Public Function GetToolBar() As Windows.Forms.ToolStrip Implements IEntityViewController.GetToolBar
			Dim NewToolBar As AssemblyToolBar = New AssemblyToolBar
			AddHandler NewToolBar.CreateButtonClicked, AddressOf ToolBar_CreateButtonClicked
			AddHandler NewToolBar.EditButtonClicked, AddressOf ToolBar_EditButtonClicked
			AddHandler NewToolBar.RemoveButtonClicked, AddressOf ToolBar_RemoveButtonClicked
			Me.ToolBar = NewToolBar
			Return NewToolBar
		End Function

		Public Sub HandleLoadedEvent() Implements IEntityViewController.HandleLoadedEvent
		End Sub

		''' <summary>
		''' A select request takes the same path as pressing Edit and opens modification for the
		''' resolved row.
		''' </summary>
		Public Sub HandleSelectRequest(ByVal e As EventArgs) Implements IEntityViewController.HandleSelectRequest
			ToolBar_EditButtonClicked(e)
		End Sub

		Private Sub ToolBar_CreateButtonClicked(ByVal e As EventArgs)
			CreateController.Create()
		End Sub

		Private Sub ToolBar_EditButtonClicked(ByVal e As EventArgs)
			ModifyController.Modify()
		End Sub

		Private Sub ToolBar_RemoveButtonClicked(ByVal e As EventArgs)
			RemoveController.Execute()
		End Sub

		Public Event RefreshRequest(ByVal Controller As IEntityViewController) Implements IEntityViewController.RefreshRequest

	End Class

End Namespace
