' Drives a grid of customers: single-record create, modify and remove, plus batch actions on the
' selected rows. For parcels and sells, each action opens its own database context, loads the
' selected customers through it and shows a collection form over them. Create actions first add
' one new record per customer. The context is saved and a refresh is raised only when the form
' returns OK, and the context is disposed either way. CSV export reads the grid directly.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Data.Entity
Imports Ralvaro.App.Desktop.Controllers.DataGridView.PrimaryKey
Imports Ralvaro.App.Desktop.Controllers.Entity
Imports Ralvaro.App.Desktop.Controllers.Form.Collection.Distribution.Customer
Imports Ralvaro.App.Desktop.Controls.ToolBars
Imports Ralvaro.Platform.Database
Imports Ralvaro.Platform.Database.Factories
Imports Ralvaro.Model
Imports Context = Ralvaro.Platform.Database.Context

Namespace Controllers.View

	Friend Class CustomerViewController
		Implements IEntityViewController

		Private ReadOnly CreateController As CustomerCreateController
		Private ReadOnly ModifyController As CustomerModifyController
		Private ReadOnly RemoveController As EntityRemoveHandler(Of CustomerBase)

		Private ReadOnly Grid As Windows.Forms.DataGridView

		Private Property ToolBar As CustomerToolBar

		''' <summary>
		''' The grid is kept because the batch actions and the CSV export read its selection after
		''' construction.
		''' </summary>
		Public Sub New(ByVal Grid As Windows.Forms.DataGridView)
			Me.Grid = Grid
			Dim PrimaryKeyResolver As PrimaryKeyResolver = New PrimaryKeyResolver(Grid)
			Dim PrimaryKeySelector As PrimaryKeySelector = New PrimaryKeySelector(Grid)

			CreateController = New CustomerCreateController()
			ModifyController = New CustomerModifyController(PrimaryKeyResolver)
			RemoveController = New EntityRemoveHandler(Of Ralvaro.Model.CustomerBase)(PrimaryKeyResolver)

			' Each handler's refresh is forwarded with Me, and create or modify select requests
			' move the grid selection to the affected key.
			AddHandler CreateController.RefreshRequest, Sub() RaiseEvent RefreshRequest(Me)
			AddHandler CreateController.SelectRequest, AddressOf PrimaryKeySelector.SelectPrimaryKey
			AddHandler ModifyController.RefreshRequest, Sub() RaiseEvent RefreshRequest(Me)
			AddHandler ModifyController.SelectRequest, AddressOf PrimaryKeySelector.SelectPrimaryKey
			AddHandler RemoveController.RefreshRequest, Sub() RaiseEvent RefreshRequest(Me)
		End Sub

		''' <summary>
		''' Besides the three basic buttons, five batch-action buttons are wired on the new toolbar,
		''' and only the latest toolbar is stored in ToolBar.
		''' </summary>
		Public Function GetToolBar() As Windows.Forms.ToolStrip Implements IEntityViewController.GetToolBar
			Dim NewToolBar As CustomerToolBar = New CustomerToolBar
			AddHandler NewToolBar.CreateButtonClicked, AddressOf ToolBar_CreateButtonClicked
			AddHandler NewToolBar.EditButtonClicked, AddressOf ToolBar_EditButtonClicked
			AddHandler NewToolBar.RemoveButtonClicked, AddressOf ToolBar_RemoveButtonClicked
			AddHandler NewToolBar.ParcelCreateButtonClicked, AddressOf ToolBar_ParcelCreateButtonClicked
			AddHandler NewToolBar.ParcelDisplayButtonClicked, AddressOf ToolBar_ParcelDisplayButtonClicked
			AddHandler NewToolBar.SellCreateButtonClicked, AddressOf ToolBar_SellCreateButtonClicked
			AddHandler NewToolBar.SellDisplayButtonClicked, AddressOf ToolBar_SellDisplayButtonClicked
			AddHandler NewToolBar.ExportCsvButtonClicked, AddressOf ToolBar_ExportCsvButtonClicked
			Me.ToolBar = NewToolBar
			Return NewToolBar
		End Function

		Public Sub HandleLoadedEvent() Implements IEntityViewController.HandleLoadedEvent
		End Sub

		''' <summary>
		''' A select request reuses the Edit path and opens modification for the resolved customer.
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

#Region "Parcel"

		''' <summary>
		''' The parcel flow creates a context, reads the selected customers, adds one new parcel for
		''' each, shows the form, and saves only on OK.
		''' </summary>
		Private Sub ToolBar_ParcelCreateButtonClicked(ByVal e As EventArgs)

			Using DB As New RalvaroContext
				Dim Form As ParcelCollectionFormController = New ParcelCollectionFormController("Vytvoření zásilek k zákazníkům", DB)
				Dim SelectedCustomers As List(Of Ralvaro.Platform.Database.Customer) = Helpers.AdvancedGridViewHelper.GetSelectedEntities(Of Ralvaro.Platform.Database.Customer)("customer", DB, Grid)
				' A Nothing selection ends the action, and Exit Sub inside Using still disposes
				' the context.
				If SelectedCustomers Is Nothing Then
					Exit Sub
				End If

				Dim Parcels As IList(Of Parcel) = CreateParcels(SelectedCustomers, DB)

				' When the result is not OK, nothing is saved or refreshed, and the parcels added
				' to the context are dropped when it is disposed.
				If Form.Show(SelectedCustomers, Parcels) = DialogResult.OK Then
					DB.SaveChanges()
					RaiseEvent RefreshRequest(Me)
				End If
			End Using
		End Sub

		''' <summary>
		''' Builds one parcel for each customer in input order and adds it to DB.Parcel so that
		''' SaveChanges inserts it; three customers give three parcels, and an empty list gives an
		''' empty result.
		''' </summary>
		Private Function CreateParcels(ByVal Customers As IList(Of Ralvaro.Platform.Database.Customer), ByVal DB As Context) As IList(Of Parcel)
			Dim NewParcels As New List(Of Parcel)
			Dim ParcelFactory As New ParcelFactory

			For Each Customer As Ralvaro.Platform.Database.Customer In Customers
				Dim NewParcel As Parcel = ParcelFactory.Create(Customer, DB)

				NewParcels.Add(NewParcel)
				DB.Parcel.Add(NewParcel)
			Next

			Return NewParcels
		End Function

		Private Sub ToolBar_ParcelDisplayButtonClicked(ByVal e As EventArgs)

			Using DB As New RalvaroContext
				Dim Form As ParcelCollectionFormController = New ParcelCollectionFormController("Zásilky k zákazníkům", DB)
				Dim SelectedCustomers As List(Of Ralvaro.Platform.Database.Customer) = Helpers.AdvancedGridViewHelper.GetSelectedEntities(Of Ralvaro.Platform.Database.Customer)("customer", DB, Grid)
				If SelectedCustomers Is Nothing Then
					Exit Sub
				End If

				' SelectMany flattens the parcels of every selected customer into one list, so
				' customers with 2 and 3 parcels yield 5.
				Dim SelectedParcel As List(Of Parcel) = SelectedCustomers.SelectMany(Function(x) x.ParcelCollection).ToList

				' The same context is given to the helper and the form, so the SaveChanges below
				' persists edits made in the form.
				If Form.Show(SelectedCustomers, SelectedParcel) = DialogResult.OK Then
					DB.SaveChanges()
					RaiseEvent RefreshRequest(Me)
				End If
			End Using

		End Sub

#End Region

#Region "Sell"

		''' <summary>
		''' Mirrors the parcel-create flow, but selects the customers as CustomerBase and creates
		''' one Sell for each.
		''' </summary>
		Private Sub ToolBar_SellCreateButtonClicked(ByVal e As EventArgs)

			Using DB As New RalvaroContext
				Dim Form As SellCollectionFormController = New SellCollectionFormController("Vytvoření objednávek zákazníků", DB)
				Dim SelectedCustomers As List(Of CustomerBase) = Helpers.AdvancedGridViewHelper.GetSelectedEntities(Of CustomerBase)("customer", DB, Grid)
				If SelectedCustomers Is Nothing Then
					Exit Sub
				End If

				Dim NewSells As IList(Of Sell) = CreateSells(SelectedCustomers, DB)

				If Form.Show(SelectedCustomers, NewSells) = DialogResult.OK Then
					DB.SaveChanges()
					RaiseEvent RefreshRequest(Me)
				End If
			End Using
		End Sub

		''' <summary>
		''' Produces one Sell per customer through SellFactory, with each one registered in DB.Sell
		''' before it is returned, so confirming the form inserts them all.
		''' </summary>
		Private Function CreateSells(ByVal Customers As IList(Of CustomerBase), ByVal DB As Context) As IList(Of Sell)
			Dim NewSells As New List(Of Sell)
			Dim Factory As New SellFactory

			For Each Customer As CustomerBase In Customers
				Dim NewSell As Sell = Factory.Create(Customer, DB)
				DB.Sell.Add(NewSell)
				NewSells.Add(NewSell)
			Next

			Return NewSells
		End Function

		Private Sub ToolBar_SellDisplayButtonClicked(ByVal e As EventArgs)

			Using DB As New RalvaroContext
				Dim Form As SellCollectionFormController = New SellCollectionFormController("Objednávky zákazníků", DB)
				Dim SelectedCustomers As List(Of Ralvaro.Platform.Database.Customer) = Helpers.AdvancedGridViewHelper.GetSelectedEntities(Of Ralvaro.Platform.Database.Customer)("customer", DB, Grid)
				If SelectedCustomers Is Nothing Then
					Exit Sub
				End If

				' OfType(Of Sell) keeps only those SellCollection items that are Sell instances
				' and not Nothing before they reach the form.
				Dim SelectedSells As List(Of Sell) = SelectedCustomers.SelectMany(Function(x) x.SellCollection).OfType(Of Sell).ToList
				If Form.Show(SelectedCustomers, SelectedSells) = DialogResult.OK Then
					DB.SaveChanges()
					RaiseEvent RefreshRequest(Me)
				End If
			End Using
		End Sub

#End Region

#Region "CSV"

		''' <summary>
		''' Export works from the grid and needs no database context.
		''' </summary>
		Private Sub ToolBar_ExportCsvButtonClicked(ByVal e As EventArgs)
			Helpers.AdvancedGridViewHelper.ExportToCsv("customer", Grid)
		End Sub

#End Region

		Public Event RefreshRequest(ByVal Controller As IEntityViewController) Implements IEntityViewController.RefreshRequest

	End Class

End Namespace
