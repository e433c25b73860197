Imports System.ComponentModel
Imports Ralvaro.App.Desktop.Helpers
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.App.Desktop.ViewModels.Integration.Aukro
Imports Ralvaro.Platform
Imports Equin.ApplicationFramework

Namespace Forms.Product
''' -----------------------------------------------------------------------------
''' <summary>
'''   Control hosting the User interface for IntegrationAukro section in ProductForm
'''   tabbed panel.
''' </summary>
''' -----------------------------------------------------------------------------
Partial Friend Class IntegrationAukroPanel

#Region "Class-level Declarations"

	Public Event DealCollectionDisplayRequest(Sender As IntegrationAukroPanel)
	Public Event ItemCollectionDisplayRequest(Sender As IntegrationAukroPanel)
	Public Event OfferAssignRequest(Sender As IntegrationAukroPanel)
	Public Event OfferCreateRequest(Sender As IntegrationAukroPanel)
	''' <summary>
	''' Row-level requests carry the selected OfferRowViewModel. The host performs the action; this
	''' panel changes no data itself.
	''' </summary>
	Public Event OfferDeleteRequest(ViewModel As OfferRowViewModel, Sender As IntegrationAukroPanel)
	Public Event OfferModifyRequest(ViewModel As OfferRowViewModel, Sender As IntegrationAukroPanel)
	Public Event OfferPlayRequest(ViewModel As OfferRowViewModel, Sender As IntegrationAukroPanel)
	Public Event OfferStopRequest(ViewModel As OfferRowViewModel, Sender As IntegrationAukroPanel)
	Public Event SelectedOfferChanged(ViewModel As OfferRowViewModel, Sender As IntegrationAukroPanel)
	Public Event SuppressReturnRequest()
	Public Event ReleaseReturnRequest()
	Public Event SaveCategoryRequest()
	Public Event ReloadImageRequest()

	''' -----------------------------------------------------------------------------
	''' <summary>
	'''   Reference to the parent ProductViewModel.
	''' </summary>
	''' -----------------------------------------------------------------------------

	Private _ViewModel As ProductViewModel

	Public Property ViewModel As ProductViewModel
		Get
			Return _ViewModel
		End Get
		Set(value As ProductViewModel)
			_ViewModel = value
			' Handlers are attached on every set and never detached here.
			AddHandler _ViewModel.IntegrationAukroOfferCollection.ListChanged, AddressOf ViewModel_IntegrationAukroOfferCollection_ListChanged
			AddHandler _ViewModel.PropertyChanged, AddressOf ViewModel_PropertyChanged

			' The grid shows a view over the product's offer collection. Sorting in the grid does
			' not reorder IntegrationAukroOfferCollection, and its ListChanged drives the Modify
			' and Remove buttons.
			ShopAukroDGV.DataSource = New BindingListView(Of OfferRowViewModel)(value.IntegrationAukroOfferCollection)
		End Set
	End Property

#End Region

#Region "[Public Constructors]"

	''' <summary>
	''' With AutoGenerateColumns off, the grid shows only the columns it is given, not every public
	''' property of OfferRowViewModel.
	''' </summary>
	Public Sub New()

		' This call is required by the Windows Form Designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.

		ShopAukroDGV.AutoGenerateColumns = False
	End Sub

#End Region

#Region "[Public Overridable Methods]"

	''' <summary>
	'''   Load the data from the database.
	''' </summary>

	Public Sub LoadData()
		' The designer leaves ViewProvider as Nothing, so LoadData must run before SaveData, which
		' saves through this provider.
		ShopAukroDGV.ViewProvider = New RalvaroViewProvider
		ShopAukroDGV.LoadView()
	End Sub

	''' <summary>
	'''   Save the view settings of the offer grid.
	''' </summary>

	Public Sub SaveData()
		ShopAukroDGV.SaveView()
	End Sub

#End Region

#Region "[Public Method SelectIntegrationAukroOffer]"

	''' -----------------------------------------------------------------------------
	''' <summary>
	'''   Selects the specified integration Aukro offer.
	''' </summary>
	''' <param name="ViewModel">The IntegrationAukroOffer view model to select.</param>
	''' -----------------------------------------------------------------------------

	Public Sub SelectIntegrationAukroOffer(ViewModel As OfferRowViewModel)
		' This changes the grid selection, which may raise SelectedOfferChanged through the
		' SelectionChanged handler.
		BasicGridViewHelper.SelectEntity(ShopAukroDGV, ViewModel)
	End Sub

#End Region

#Region "[Private Methods]"

	''' <summary>
	'''   Handles the PropertyChanged event of the ProductViewModel.
	''' </summary>
	''' <param name="sender">The sender.</param>
	''' <param name="e">The <see cref="PropertyChangedEventArgs" /> instance containing the event data.</param>

	Private Sub ViewModel_PropertyChanged(sender As Object, e As PropertyChangedEventArgs)
		' Play and Stop start disabled in the designer and change only through these
		' notifications, so they stay disabled until the view model raises them.
		If e.PropertyName = "IntegrationAukroOfferPlayEnabled" Then
			PlayButton.Enabled = ViewModel.IntegrationAukroOfferPlayEnabled
		End If
		If e.PropertyName = "IntegrationAukroOfferStopEnabled" Then
			StopButton.Enabled = ViewModel.IntegrationAukroOfferStopEnabled
		End If
	End Sub

	''' <summary>
	'''   Handles the ListChanged event of the ViewModel's IntegrationAukroOfferCollection.
	''' </summary>
	''' <param name="Sender">The source of the event.</param>
	''' <param name="e">The <see cref="ListChangedEventArgs" /> instance containing the event data.</param>

	Private Sub ViewModel_IntegrationAukroOfferCollection_ListChanged(Sender As Object, e As ListChangedEventArgs)
		' Modify and Remove keep their designer state (enabled) until the first list change. After
		' that they are enabled only while at least one offer exists.
		ModifyButton.Enabled = ViewModel.IntegrationAukroOfferCollection.Any()
		RemoveButton.Enabled = ViewModel.IntegrationAukroOfferCollection.Any()
	End Sub

	''' <summary>
	'''   Handles the Click event of the CreateButton toolbar button.
	''' </summary>
	''' <param name="sender">The source of the event.</param>
	''' <param name="e">The <see cref="System.EventArgs">EventArgs</see> which contains the event data.</param>

	Private Sub CreateButton_Click(sender As Object, e As EventArgs) Handles CreateButton.Click
		' Every action except Stop raises SaveCategoryRequest before its own request, so the host
		' handles the category first.
		RaiseEvent SaveCategoryRequest()
		RaiseEvent OfferCreateRequest(Me)
	End Sub

	''' <summary>
	'''   Handles the Click event of the ModifyButton toolbar button.
	''' </summary>
	''' <param name="sender">The source of the event.</param>
	''' <param name="e">The <see cref="System.EventArgs">EventArgs</see> which contains the event data.</param>

	Private Sub ModifyButton_Click(sender As Object, e As EventArgs) Handles ModifyButton.Click, ShopAukroDGV.DoubleClick
		' This also runs on a grid double-click, which raises SaveCategoryRequest even when no row
		' is selected.
		RaiseEvent SaveCategoryRequest()
		' This is Nothing when no row is selected, and then no modify request is raised.
		Dim ViewModel = BasicGridViewHelper.GetSelectedEntity(Of OfferRowViewModel)(ShopAukroDGV)
		If ViewModel IsNot Nothing Then
			RaiseEvent OfferModifyRequest(ViewModel, Me)
		End If
	End Sub

	''' <summary>
	'''   Handles the Click event of the RemoveButton toolbar button.
	''' </summary>
	''' <param name="sender">The source of the event.</param>
	''' <param name="e">The <see cref="System.EventArgs">EventArgs</see> which contains the event data.</param>

	Private Sub RemoveButton_Click(sender As Object, e As EventArgs) Handles RemoveButton.Click
		RaiseEvent SaveCategoryRequest()
		Dim ViewModel = BasicGridViewHelper.GetSelectedEntity(Of OfferRowViewModel)(ShopAukroDGV)
		If ViewModel IsNot Nothing Then
			RaiseEvent OfferDeleteRequest(ViewModel, Me)
		End If
	End Sub

	''' <summary>
	'''   Handles the Click event of the PlayButton toolbar button.
	''' </summary>
	''' <param name="sender">The source of the event.</param>
	''' <param name="e">The <see cref="System.EventArgs">EventArgs</see> which contains the event data.</param>

	Private Sub PlayButton_Click(sender As Object, e As EventArgs) Handles PlayButton.Click
		RaiseEvent SaveCategoryRequest()
		Dim ViewModel = BasicGridViewHelper.GetSelectedEntity(Of OfferRowViewModel)(ShopAukroDGV)
		If ViewModel IsNot Nothing Then
			RaiseEvent OfferPlayRequest(ViewModel, Me)
		End If
	End Sub

	''' <summary>
	'''   Handles the Click event of the StopButton toolbar button.
	''' </summary>
	''' <param name="sender">The source of the event.</param>
	''' <param name="e">The <see cref="System.EventArgs">EventArgs</see> which contains the event data.</param>

	Private Sub StopButton_Click(sender As Object, e As EventArgs) Handles StopButton.Click
		' Unlike the other row actions, Stop raises no SaveCategoryRequest first.
		Dim VM As OfferRowViewModel = BasicGridViewHelper.GetSelectedEntity(Of OfferRowViewModel)(ShopAukroDGV)
		If VM IsNot Nothing Then
			RaiseEvent OfferStopRequest(VM, Me)
		End If
	End Sub

	''' <summary>
	'''   Handles the Click event of the ItemCollectionDisplayButton toolbar button.
	''' </summary>
	''' <param name="sender">The source of the event.</param>
	''' <param name="e">The <see cref="System.EventArgs">EventArgs</see> which contains the event data.</param>

	Private Sub ItemCollectionDisplayButton_Click(sender As Object, e As EventArgs) Handles ItemCollectionDisplayButton.Click
		RaiseEvent SaveCategoryRequest()
		RaiseEvent ItemCollectionDisplayRequest(Me)
	End Sub

	''' <summary>
	'''   Handles the Click event of the DealCollectionDisplayButton toolbar button.
	''' </summary>
	''' <param name="sender">The source of the event.</param>
	''' <param name="e">The <see cref="System.EventArgs">EventArgs</see> which contains the event data.</param>

	Private Sub DealCollectionDisplayButton_Click(sender As Object, e As EventArgs) Handles DealCollectionDisplayButton.Click
		RaiseEvent SaveCategoryRequest()
		RaiseEvent DealCollectionDisplayRequest(Me)
	End Sub

	''' <summary>
	'''   Handles the Click event of the AssignButton toolbar button.
	''' </summary>
	''' <param name="sender">The source of the event.</param>
	''' <param name="e">The <see cref="System.EventArgs">EventArgs</see> which contains the event data.</param>

	Private Sub AssignButton_Click(sender As Object, e As EventArgs) Handles AssignButton.Click
		RaiseEvent SaveCategoryRequest()
		RaiseEvent OfferAssignRequest(Me)
	End Sub

	''' <summary>
	'''   Handles the SelectionChanged event of the ShopAukroDGV control.
	''' </summary>
	''' <param name="sender">The source of the event.</param>
	''' <param name="e">The <see cref="System.EventArgs">EventArgs</see> which contains the event data.</param>

	Private Sub ShopAukroDGV_SelectionChanged(sender As Object, e As EventArgs) Handles ShopAukroDGV.SelectionChanged
		If ShopAukroDGV.CurrentRow IsNot Nothing Then
			' The grid is bound to a BindingListView, so each DataBoundItem is an ObjectView
			' wrapper and .Object gives the OfferRowViewModel. No event is raised when there is no
			' current row, so clearing the selection does not notify the host.
			RaiseEvent SelectedOfferChanged(DirectCast(ShopAukroDGV.CurrentRow.DataBoundItem, ObjectView(Of OfferRowViewModel)).Object, Me)
		End If
	End Sub

#End Region

End Class
End Namespace
