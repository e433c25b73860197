' Shows one named database view at a time in a data grid. Load finds the view record, builds
' columns from its stored column settings, fetches one page of rows and restores the sort glyph,
' scroll position and selection. Rows are filtered by a list of SQL fragments joined with AND. The
' search box and the per-view search panels each own one entry in that list through
' SearchConstraint, and the product view adds a fixed Enabled = 1 entry while no search replaces
' it. Paging, sorting and search handlers change the view record and then call Refresh, which
' reloads the page and reselects the record by primary key.
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports Ralvaro.App.Desktop.Adapters
Imports Ralvaro.App.Desktop.Controllers.DataGridView
Imports Ralvaro.App.Desktop.Controllers.View
Imports Ralvaro.App.Desktop.Controls
Imports Ralvaro.App.Desktop.Controllers.DataGridView.RowPainting
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.App.Desktop.Platform.Search
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.App.Desktop.ViewModels.Window
Imports Ralvaro.App.Desktop.ViewModels.Window.Search
Imports Ralvaro.Model
Imports Ralvaro.Platform
Imports WinFormToolkit

Namespace Controllers

    ''' <summary>
    ''' Load must run before any other public member, because Refresh, Save, the navigation methods
    ''' and the search handlers all read SelectedView, PageSize, PrimaryKeyResolver and
    ''' PrimaryKeySelector, which only Load assigns.
    ''' </summary>
    Friend Class ViewController

#Region "Events"

        ''' <summary>
        ''' Raised by EnableSearch with the mode that was actually shown, which can be ADVANCED even
        ''' when the stored setting is SIMPLE, for views without a search panel.
        ''' </summary>
        Public Event SearchEnableCompleted(Type As SearchType)
        ''' <summary>
        ''' Raised by DisableSearch once both search containers are collapsed and the panel view
        ''' models have been dropped.
        ''' </summary>
        Public Event SearchDisableCompleted()

        ''' <summary>
        ''' Raised at the end of Load with the view title, the entity controller's toolbar and the
        ''' pagination state.
        ''' </summary>
        Public Event Loaded(e As LoadedEventArgs)
        ''' <summary>
        ''' Raised at the end of every Refresh, including every page change and sort change, so
        ''' hosts can update their paging buttons from the carried pagination model.
        ''' </summary>
        Public Event Reloaded(e As ReloadedEventArgs)
        ''' <summary>
        ''' Raised on Enter and on cell double-click even when SelectionEnabled is False or the view
        ''' has no entity controller, so hosts can react to row picks independently of row opening.
        ''' </summary>
        Public Event RowSelected(e As EventArgs)

#End Region

#Region "Fields"

        ''' <summary>
        ''' Context that owns SelectedView, its columns and its favorites; RefreshContext replaces
        ''' it and re-finds the view so no entity from the disposed context stays in use.
        ''' </summary>
        Private DB As Ralvaro.Platform.Database.Context
        ''' <summary>
        ''' The persisted view record; its Offset, FirstRow, CurrentRow, FirstColumn, sort and
        ''' Filter are the controller's paging and layout state, and Save writes them back through
        ''' DB.
        ''' </summary>
        Private SelectedView As Ralvaro.Model.View

        Private SearchEnabled As Boolean
        ''' <summary>
        ''' The one constraint owned by the current search, whether from the search box, a panel or
        ''' a favorite; it is removed before a new one is added, so successive searches replace
        ''' rather than stack.
        ''' </summary>
        Private SearchConstraint As IConstraint
        ''' <summary>
        ''' Read from the settings on the first Load only and then kept for the controller's
        ''' lifetime; it sizes both the data fetch and the last-page calculation.
        ''' </summary>
        Private PageSize As Integer?

        ''' <summary>
        ''' Chosen per view in Load; Refresh uses the resolver to read the selected row's key before
        ''' reloading and the selector to find that key again afterwards.
        ''' </summary>
        Private PrimaryKeyResolver As IPrimaryKeyResolver
        Private PrimaryKeySelector As IPrimaryKeySelector

        Private ReadOnly PersistentViewFilterConstraint As IDictionary(Of Integer, IConstraint)

        ''' <summary>
        ''' Active filter fragments; GetFilter wraps each in parentheses and joins them with AND for
        ''' every data fetch and row count.
        ''' </summary>
        Private ReadOnly Constraint As ICollection(Of IConstraint)
        Private ReadOnly PrimaryKeyResolverProvider As PrimaryKeyResolverProvider
        Private ReadOnly PrimaryKeySelectorProvider As PrimaryKeySelectorProvider
        Private ReadOnly InvoiceTypeAdapter As InvoiceTypeViewModelAdapter
        Private ReadOnly RowPainterResolver As DataGridViewRowPainterResolver
        ''' <summary>
        ''' When False, Enter and double-click still raise RowSelected but never reach the entity
        ''' controller's HandleSelectRequest.
        ''' </summary>
        Private ReadOnly SelectionEnabled As Boolean

#End Region

#Region "Properties"

        Private WithEvents GridControl As DataGridControl

        Private SearchPanelViewModel As SearchPanelViewModel

        ''' <summary>
        ''' Two-way map between saved favorites and their combo items, so a combo item picked in the
        ''' UI can be turned back into its ViewFilter with GetModel.
        ''' </summary>
        Private ReadOnly FavoriteViewModelMapper As New ViewModelMapper(Of ViewFilter, ComboBoxItemViewModel)

        Private ProductSearchViewModel As ProductSearchViewModel

        Private SellSearchViewModel As SellSearchViewModel

        Private IntegrationAukroItemSearchViewModel As IntegrationAukroItemSearchViewModel

        Private IntegrationAukroOfferSearchViewModel As IntegrationAukroOfferSearchViewModel

        ''' <summary>
        ''' Each mapper reuses the same combo item for the same definition across rebuilds, so the
        ''' selected item returned by the panel maps back to its definition and Id.
        ''' </summary>
        Private ReadOnly StatusViewModelMapper As New ViewModelMapper(Of SellStatusDefinition, ComboBoxItemViewModel)
        Private ReadOnly DeliveryViewModelMapper As New ViewModelMapper(Of DeliveryTypeDefinition, ComboBoxItemViewModel)
        Private ReadOnly PaymentViewModelMapper As New ViewModelMapper(Of PaymentTypeDefinition, ComboBoxItemViewModel)
        Private ReadOnly SellerViewModelMapper As New ViewModelMapper(Of CustomerBase, ComboBoxItemViewModel)

        Private ReadOnly IntegrationAukroAccountViewModelMapper As New ViewModelMapper(Of IntegrationAukroAccountDefinition, ComboBoxItemViewModel)
        ''' <summary>
        ''' Fixed status list keyed by the stored status byte; ResolveSearchConstraint finds the key
        ''' by reference to the selected item, so these exact instances must be the ones shown in
        ''' the panel.
        ''' </summary>
        Private ReadOnly IntegrationAukroItemStatusViewModelCollection As New Dictionary(Of Byte, ComboBoxItemViewModel) From {
            {CByte(Ralvaro.Platform.Database.IntegrationAukroItem.StatusType.PLANNED), New ComboBoxItemViewModel With {.Value = "Naplánováno"}},
            {CByte(Ralvaro.Platform.Database.IntegrationAukroItem.StatusType.RUNNING), New ComboBoxItemViewModel With {.Value = "Probíhá"}},
            {CByte(Ralvaro.Platform.Database.IntegrationAukroItem.StatusType.ENDED), New ComboBoxItemViewModel With {.Value = "Skončeno"}}
        }

        ''' <summary>
        ''' Shared by the item and offer panels, so a category node built for one is the same object
        ''' reused by the other, including its Checked state.
        ''' </summary>
        Private ReadOnly IntegrationAukroItemCategoryViewModelMapper As New ViewModelMapper(Of IntegrationAukroCategoryDefinition, TreeNodeViewModel)

        ''' <summary>
        ''' A single shared instance, so Contains and Remove on the constraint list always find it
        ''' regardless of how the constraint class compares values.
        ''' </summary>
        Private ReadOnly ArchivedProductConstraint As New Constraint("Enabled = 1")

        ''' <summary>
        ''' View ids that have a simple search panel; any other view always falls back to the
        ''' advanced search box.
        ''' </summary>
        Private ReadOnly SearchPanelView As String() = {"sell", "product", "shop_aukro_item", "integration_aukro_offer"}

        Public ReadOnly Property CurrentViewName As String
            Get
                ' Returns Nothing until the first Load, so the view-name comparisons below never
                ' match before that.
                Return SelectedView?.Id
            End Get
        End Property

#End Region

#Region "Cache"

        ''' <summary>
        ''' Declared WithEvents so that assigning a different cached controller moves the
        ''' RefreshRequest handler to it automatically.
        ''' </summary>
        Private WithEvents EntityViewController As IEntityViewController

        ''' <summary>
        ''' One entity controller per view name, created on first use and reused on later loads of
        ''' that view, so controller state survives switching views.
        ''' </summary>
        Private ReadOnly EntityViewControllerCache As Dictionary(Of String, IEntityViewController)

        ''' <summary>
        ''' Factories from view id to entity controller; views not listed get no entity controller,
        ''' and every call on it is skipped through the null checks.
        ''' </summary>
        Private ReadOnly EntityViewControllerMapping As Dictionary(Of String, Func(Of System.Windows.Forms.DataGridView, IEntityViewController))

#End Region

#Region "Constructors"

        ''' <summary>
        ''' Wires every search, grid and search-panel event to this controller, so handlers run on
        ''' the UI thread as the controls raise them.
        ''' </summary>
        Public Sub New(GridControl As DataGridControl, AllowRowOpen As Boolean)
            EntityViewControllerCache = New Dictionary(Of String, IEntityViewController)
            EntityViewControllerMapping = New Dictionary(Of String, Func(Of System.Windows.Forms.DataGridView, IEntityViewController)) From {
                {"assembly", Function(Grid As System.Windows.Forms.DataGridView) New AssemblyViewController(Grid)},
                {"buy", Function(Grid As System.Windows.Forms.DataGridView) New BuyViewController(Grid)},
                {"customer", Function(Grid As System.Windows.Forms.DataGridView) New CustomerViewController(Grid)},
                {"invoice", Function(Grid As System.Windows.Forms.DataGridView) New InvoiceViewController(Grid)},
                {"parcel", Function(Grid As System.Windows.Forms.DataGridView) New ParcelViewController(Grid)},
                {"payment", Function(Grid As System.Windows.Forms.DataGridView) New PaymentViewController(Grid)},
                {"product", Function(Grid As System.Windows.Forms.DataGridView) New ProductViewController(Grid)},
                {"sell", Function(Grid As System.Windows.Forms.DataGridView) New SellViewController(Grid)},
                {"shop_aukro_deal", Function(Grid As System.Windows.Forms.DataGridView) New IntegrationAukroDealViewController(Grid)},
                {"shop_aukro_item", Function(Grid As System.Windows.Forms.DataGridView) New IntegrationAukroItemViewController(Grid)},
                {"integration_aukro_offer", Function(Grid As System.Windows.Forms.DataGridView) New IntegrationAukroOfferViewController(Grid)},
                {"servis_customer", Function(Grid As System.Windows.Forms.DataGridView) New ServisCustomerViewController(Grid)},
                {"servis_customer_bulk", Function(Grid As System.Windows.Forms.DataGridView) New ServisCustomerBulkViewController(Grid)},
                {"servis_dealer", Function(Grid As System.Windows.Forms.DataGridView) New ServisDealerViewController(Grid)},
                {"servis_dealer_bulk", Function(Grid As System.Windows.Forms.DataGridView) New ServisDealerBulkViewController(Grid)}
            }

            DB = New RalvaroContext
            SelectionEnabled = AllowRowOpen

            Me.GridControl = GridControl

            ' All four panel controls share the same request and escape handlers, which branch on
            ' CurrentViewName to read the right control.
            AddHandler GridControl.SearchPanel.ProductSearchControl.SearchRequest, AddressOf SearchPanel_SearchRequest
            AddHandler GridControl.SearchPanel.ProductSearchControl.SearchEscapeRequest, AddressOf SearchPanel_SearchEscapeEvent
            AddHandler GridControl.SearchPanel.SellSearchControl.SearchRequest, AddressOf SearchPanel_SearchRequest
            AddHandler GridControl.SearchPanel.SellSearchControl.SearchEscapeRequest, AddressOf SearchPanel_SearchEscapeEvent
            AddHandler GridControl.SearchPanel.IntegrationAukroItemSearchControl.SearchRequest, AddressOf SearchPanel_SearchRequest
            AddHandler GridControl.SearchPanel.IntegrationAukroItemSearchControl.SearchEscapeRequest, AddressOf SearchPanel_SearchEscapeEvent
            AddHandler GridControl.SearchPanel.IntegrationAukroOfferSearchControl.SearchRequest, AddressOf SearchPanel_SearchRequest
            AddHandler GridControl.SearchPanel.IntegrationAukroOfferSearchControl.SearchEscapeRequest, AddressOf SearchPanel_SearchEscapeEvent


            AddHandler GridControl.GridView.ColumnHeaderMouseClick, AddressOf Grid_ColumnHeaderMouseClick
            AddHandler GridControl.GridView.CellMouseDoubleClick, AddressOf Grid_CellMouseDoubleClick
            AddHandler GridControl.GridView.DataBindingComplete, AddressOf Grid_DataBindingComplete
            AddHandler GridControl.GridView.KeyDown, AddressOf Grid_KeyDown

            AddHandler GridControl.SearchBox.SearchCloseRequest, AddressOf SearchBox_SearchCloseRequest
            AddHandler GridControl.SearchBox.SearchDeleteRequest, AddressOf SearchBox_SearchDeleteRequest
            AddHandler GridControl.SearchBox.SearchEscapeRequest, AddressOf SearchBox_SearchEscapeRequest
            AddHandler GridControl.SearchBox.SearchExpressionChanged, AddressOf SearchBox_SearchExpressionChanged
            AddHandler GridControl.SearchBox.SearchRequest, AddressOf SearchBox_SearchRequest
            AddHandler GridControl.SearchBox.SearchSaveAsRequest, AddressOf SearchBox_SearchSaveAsRequest
            AddHandler GridControl.SearchBox.SearchSaveRequest, AddressOf SearchBox_SearchSaveRequest
            AddHandler GridControl.SearchBox.SearchPinRequest, AddressOf SearchBox_SearchPinRequest
            AddHandler GridControl.SearchBox.SearchTypeRequest, AddressOf SearchBox_SearchTypeRequest
            AddHandler GridControl.SearchBox.FavoriteSelectionChangeRequest, AddressOf SearchBox_FavoriteSelectionChangeRequest

            AddHandler GridControl.SearchPanel.SearchClearRequest, AddressOf SearchPanel_SearchClearRequest
            AddHandler GridControl.SearchPanel.SearchCloseRequest, AddressOf SearchPanel_SearchCloseRequest
            AddHandler GridControl.SearchPanel.SearchEscapeRequest, AddressOf SearchPanel_SearchEscapeEvent
            AddHandler GridControl.SearchPanel.SearchPinRequest, AddressOf SearchPanel_SearchPinRequest
            AddHandler GridControl.SearchPanel.SearchRequest, AddressOf SearchPanel_SearchRequest
            AddHandler GridControl.SearchPanel.SearchTypeRequest, AddressOf SearchPanel_SearchTypeRequest


            ' Starts with the advanced search box hidden; Load decides the final visibility of
            ' both search areas.
            GridControl.SearchBoxContainer.Panel1Collapsed = True

            Constraint = New List(Of IConstraint)
            PrimaryKeyResolverProvider = New PrimaryKeyResolverProvider(GridControl.GridView)
            PrimaryKeySelectorProvider = New PrimaryKeySelectorProvider(GridControl.GridView)
            InvoiceTypeAdapter = New InvoiceTypeViewModelAdapter
            RowPainterResolver = New DataGridViewRowPainterResolver
            PersistentViewFilterConstraint = New Dictionary(Of Integer, IConstraint)

            ' DoubleBuffered is a protected Control property, so it is set through reflection; it
            ' is skipped in remote desktop sessions, where double buffering is usually slower.
            If SystemInformation.TerminalServerSession = False Then
                GridControl.GridView.GetType().GetProperty("DoubleBuffered", (BindingFlags.Instance Or BindingFlags.NonPublic)).SetValue(GridControl.GridView, True, Nothing)
            End If
        End Sub

#End Region

#Region "Load"

        ''' <summary>
        ''' Saves the outgoing view, switches all per-view collaborators, rebuilds columns and
        ''' search state, then loads data and restores scroll and selection before raising Loaded.
        ''' </summary>
        Public Sub Load(ViewName As String)
            ' Persists the previous view's layout and position before SelectedView is replaced; on
            ' the first Load there is nothing to save.
            If SelectedView IsNot Nothing Then
                Save()
            End If

            ' ViewName must be an existing view id; a missing record leaves SelectedView as
            ' Nothing and the steps below that read it fail.
            SelectedView = DB.View.Find(ViewName)

            If Not PageSize.HasValue Then
                PageSize = My.Application.DefinitionRepository.Setting.ViewPageSize
            End If

            PrimaryKeyResolver = PrimaryKeyResolverProvider.Provide(ViewName)
            PrimaryKeySelector = PrimaryKeySelectorProvider.Provide(ViewName)

            ' Returns Nothing for views without a mapping, which the later null-conditional calls
            ' tolerate.
            EntityViewController = ResolveEntityViewController(ViewName)

            ' Drops every constraint, including the previous view's search and the product Enabled
            ' = 1 entry, so no filter leaks between views.
            Constraint.Clear()
            LoadColumns()
            ClearSearch()

            ' Example: search enabled with SIMPLE type on the sell view collapses the box and
            ' shows the panel; on the buy view both start collapsed, and the Else branch below
            ' then shows the advanced box.
            GridControl.SearchBoxContainer.Panel1Collapsed = My.Settings.SearchType <> SearchType.ADVANCED OrElse Not My.Settings.SearchEnabled

            GridControl.SearchPanelContainer.Panel1Collapsed = Not SearchPanelView.Contains(ViewName) OrElse My.Settings.SearchType <> SearchType.SIMPLE OrElse Not My.Settings.SearchEnabled

            If My.Settings.SearchEnabled Then
                ' The stored favorite wins over the panel fields: the panel constraint below is
                ' only built when no favorite is selected.
                Dim SelectedFavorite As ViewFilter = GetSelectedViewFilter()

                If SelectedFavorite IsNot Nothing Then
                    SetSearchFilter(SelectedFavorite, CurrentViewName)
                End If

                If SearchPanelView.Contains(ViewName) AndAlso My.Settings.SearchType = SearchType.SIMPLE Then
                    SearchPanelViewModel = GetSearchPanelViewModel()
                    GridControl.SearchPanel.LoadViewModel(SearchPanelViewModel)

                    ' Each branch loads the cached or new panel model, derives a constraint from
                    ' its fields and shows the model in the matching control.
                    Select Case CurrentViewName
                        Case "product"
                            ProductSearchViewModel = GetProductSearchViewModel()

                            If SelectedFavorite Is Nothing Then
                                SearchConstraint = ResolveSearchConstraint(ProductSearchViewModel)

                                If SearchConstraint IsNot Nothing Then
                                    AddConstraint(SearchConstraint)
                                End If
                            End If

                            GridControl.SearchPanel.ProductSearchControl.LoadViewModel(ProductSearchViewModel)
                        Case "sell"
                            SellSearchViewModel = GetSellSearchViewModel()

                            If SelectedFavorite Is Nothing Then
                                SearchConstraint = ResolveSearchConstraint(SellSearchViewModel)

                                If SearchConstraint IsNot Nothing Then
                                    AddConstraint(SearchConstraint)
                                End If
                            End If

                            GridControl.SearchPanel.SellSearchControl.LoadViewModel(SellSearchViewModel)
                        Case "shop_aukro_item"
                            IntegrationAukroItemSearchViewModel = GetIntegrationAukroItemSearchViewModel()

                            If SelectedFavorite Is Nothing Then
                                SearchConstraint = ResolveSearchConstraint(IntegrationAukroItemSearchViewModel)

                                If SearchConstraint IsNot Nothing Then
                                    AddConstraint(SearchConstraint)
                                End If
                            End If

                            GridControl.SearchPanel.IntegrationAukroItemSearchControl.LoadViewModel(IntegrationAukroItemSearchViewModel)
                        Case "integration_aukro_offer"
                            IntegrationAukroOfferSearchViewModel = GetIntegrationAukroOfferSearchViewModel()

                            If SelectedFavorite Is Nothing Then
                                SearchConstraint = ResolveSearchConstraint(IntegrationAukroOfferSearchViewModel)

                                If SearchConstraint IsNot Nothing Then
                                    AddConstraint(SearchConstraint)
                                End If
                            End If

                            GridControl.SearchPanel.IntegrationAukroOfferSearchControl.LoadViewModel(IntegrationAukroOfferSearchViewModel)
                    End Select

                    EnableSearch(SearchType.SIMPLE)
                Else
                    Dim SearchBoxViewModel As SearchBoxViewModel = GetSearchBoxViewModel()
                    GridControl.SearchBox.LoadViewModel(SearchBoxViewModel)
                    EnableSearch(SearchType.ADVANCED)
                End If
            Else
                ' With search off, the stored favorite is dropped so it is not reapplied on the
                ' next Load.
                SelectedView.Filter = String.Empty
            End If

            ' Hides disabled products unless a search has taken over filtering; a search that
            ' contains Enabled = 1 itself adds its own copy.
            If CurrentViewName = "product" AndAlso Not Constraint.Contains(ArchivedProductConstraint) Then
                Constraint.Add(ArchivedProductConstraint)
            End If

            ' Data must be bound before the sort glyph, scroll and selection can be applied to its
            ' rows and columns.
            LoadData()
            LoadSort()
            LoadScroll()
            LoadSelection()
            GridControl.GridView.Select()

            RaiseEvent Loaded(ConstructLoadedEventArgs())

            ' Lets the entity controller react after the grid holds the new view's rows.
            EntityViewController?.HandleLoadedEvent()
        End Sub

#End Region

#Region "Reload"

        ''' <summary>
        ''' Reloads the current page while keeping the user's place; every navigation, sort change
        ''' and most search actions end here.
        ''' </summary>
        Public Sub Refresh()
            ' Captured before the rebind, because the row with this key may land at a different
            ' index once the data, sort or offset changes.
            Dim PrimaryKey As Object() = PrimaryKeyResolver.GetPrimaryKey()

            SaveScroll()
            ' Horizontal scroll is read here and written back after the reload, because rebinding
            ' resets it.
            SelectedView.FirstColumn = GridControl.GridView.FirstDisplayedScrollingColumnIndex

            LoadData()
            LoadSort()
            LoadScroll()

            ' Selection follows the record rather than the row index; an empty grid yields no key
            ' and the selection is left as rebinding set it.
            If PrimaryKey IsNot Nothing Then
                PrimaryKeySelector.SelectPrimaryKey(PrimaryKey)
            End If

            GridControl.GridView.FirstDisplayedScrollingColumnIndex = SelectedView.FirstColumn

            ' Reloads the panel models so the controls match current data; the item and offer
            ' getters also rebuild their category trees from the rows now in the database.
            If My.Settings.SearchEnabled AndAlso My.Settings.SearchType = SearchType.SIMPLE Then
                Select Case CurrentViewName
                    Case "product"
                        ProductSearchViewModel = GetProductSearchViewModel()

                        GridControl.SearchPanel.ProductSearchControl.LoadViewModel(ProductSearchViewModel)
                    Case "sell"
                        SellSearchViewModel = GetSellSearchViewModel()

                        GridControl.SearchPanel.SellSearchControl.LoadViewModel(SellSearchViewModel)
                    Case "shop_aukro_item"
                        IntegrationAukroItemSearchViewModel = GetIntegrationAukroItemSearchViewModel()

                        GridControl.SearchPanel.IntegrationAukroItemSearchControl.LoadViewModel(IntegrationAukroItemSearchViewModel)
                    Case "integration_aukro_offer"
                        IntegrationAukroOfferSearchViewModel = GetIntegrationAukroOfferSearchViewModel()

                        GridControl.SearchPanel.IntegrationAukroOfferSearchControl.LoadViewModel(IntegrationAukroOfferSearchViewModel)
                End Select
            End If


            RaiseEvent Reloaded(ConstructReloadedEventArgs())

            EntityViewController?.HandleLoadedEvent()
        End Sub

        ''' <summary>
        ''' Rebuilds columns and data without restoring scroll, selection or raising Reloaded; used
        ''' after the context is replaced.
        ''' </summary>
        Public Sub Reload()
            LoadColumns()
            LoadData()
            LoadSort()
        End Sub

#End Region

#Region "Save"

        ''' <summary>
        ''' Writes the column layout, scroll and selection into the view record and saves it; any
        ''' failure, including column sizes outside the Byte or Int16 range, is only written to the
        ''' console.
        ''' </summary>
        Public Sub Save()
            Try
                SelectedView.FirstColumn = GridControl.GridView.FirstDisplayedScrollingColumnIndex

                SaveScroll()
                SaveSelection()
                SaveColumns()

                DB.SaveChanges()
            Catch Exc As Exception
                Console.WriteLine(Exc.Message)
            End Try
        End Sub

#End Region

#Region "Navigation"

        ''' <summary>
        ''' All paging goes through ChangeOffset, which stores the zero-based page in
        ''' SelectedView.Offset and refreshes.
        ''' </summary>
        Public Sub NavigateFirst()
            ChangeOffset(0)
        End Sub

        Public Sub NavigatePrevious()
            ChangeOffset(SelectedView.Offset - 1)
        End Sub

        ''' <summary>
        ''' PageNumber is one-based. Example: 45 rows with page size 20 give last offset 2, so
        ''' Navigate(5) goes to offset 2, Navigate(2) to offset 1, and Navigate(0) to offset 0.
        ''' </summary>
        Public Sub Navigate(PageNumber As Integer)
            If PageNumber < 1 Then
                NavigateFirst()
                Return
            End If

            ' Queries the database for the filtered row count, so the answer reflects the current
            ' constraints.
            Dim LastPageOffset As Integer = GetLastPageOffset()

            If PageNumber - 1 > LastPageOffset Then
                ChangeOffset(LastPageOffset)
            Else
                ChangeOffset(PageNumber - 1)
            End If
        End Sub

        Public Sub NavigateNext()
            ChangeOffset(SelectedView.Offset + 1)
        End Sub

        Public Sub NavigateLast()
            ChangeOffset(GetLastPageOffset())
        End Sub

#End Region

#Region "Constraints"

        ''' <summary>
        ''' Contains relies on the constraint's equality, so adding the same instance twice keeps
        ''' one entry.
        ''' </summary>
        Public Sub AddConstraint(Constraint As IConstraint)
            If Not Me.Constraint.Contains(Constraint) Then
                Me.Constraint.Add(Constraint)
            End If
        End Sub

        ''' <summary>
        ''' Removing a constraint that is not in the list is a no-op.
        ''' </summary>
        Public Sub RemoveConstraint(Constraint As IConstraint)
            Me.Constraint.Remove(Constraint)
        End Sub

#End Region

#Region "SearchUI"

        ''' <summary>
        ''' Opens search in the stored mode; views without a panel always get the advanced box,
        ''' whatever the setting.
        ''' </summary>
        Public Sub InitializeSearch()
            If (My.Settings.SearchType = SearchType.ADVANCED) Or Not SearchPanelView.Contains(SelectedView.Id) Then
                Dim SearchBoxViewModel As SearchBoxViewModel = GetSearchBoxViewModel()
                GridControl.SearchBox.LoadViewModel(SearchBoxViewModel)
                EnableSearch(SearchType.ADVANCED)

                GridControl.SearchBox.Select()
            ElseIf (My.Settings.SearchType = SearchType.SIMPLE) And SearchPanelView.Contains(SelectedView.Id) Then
                SearchPanelViewModel = GetSearchPanelViewModel()
                ProductSearchViewModel = GetProductSearchViewModel()
                SellSearchViewModel = GetSellSearchViewModel()

                GridControl.SearchPanel.LoadViewModel(SearchPanelViewModel)
                GridControl.SearchPanel.ProductSearchControl.LoadViewModel(ProductSearchViewModel)
                GridControl.SearchPanel.SellSearchControl.LoadViewModel(SellSearchViewModel)

                EnableSearch(SearchType.SIMPLE)

                GridControl.SearchPanel.Select()
            End If
        End Sub

#Region "Common"

        ''' <summary>
        ''' Builds the advanced box state from the view's favorites; a stored favorite also fills
        ''' the expression field with its saved text.
        ''' </summary>
        Private Function GetSearchBoxViewModel() As SearchBoxViewModel
            Dim Model As New SearchBoxViewModel With {
                    .TypeEnabled = SearchPanelView.Contains(SelectedView.Id),
                    .FavoriteCollection = GetFavoriteCollectionViewModel(),
                    .PinDirection = GetPinDirectionViewModel()
                }

            Dim SelectedFavorite As ViewFilter = GetSelectedViewFilter()

            If SelectedFavorite IsNot Nothing Then
                Model.SelectedFavorite = FavoriteViewModelMapper.GetViewModel(SelectedFavorite)
                Model.SearchExpression = SelectedFavorite.Content
            End If

            ' With no favorite passed and an empty expression, Save, Save As and Delete all start
            ' disabled; SearchExpressionChanged recalculates them as the user types.
            Model.SearchButton = GetSearchButtonViewModel(Nothing, String.Empty)

            Return Model
        End Function

        ''' <summary>
        ''' Down when search stays open across loads, left when it closes; the same rule is used for
        ''' the panel in GetSearchPanelViewModel.
        ''' </summary>
        Private Function GetPinDirectionViewModel() As PinDirection
            If My.Settings.SearchEnabled Then
                Return Window.PinDirection.DOWN
            End If

            Return Window.PinDirection.LEFT
        End Function

        ''' <summary>
        ''' Also stores the new model in SearchPanelViewModel, so callers that only use the return
        ''' value still update the field.
        ''' </summary>
        Private Function GetSearchPanelViewModel() As SearchPanelViewModel
            SearchPanelViewModel = New SearchPanelViewModel With {
                        .PinDirection = If(My.Settings.SearchEnabled, PinDirection.DOWN, PinDirection.LEFT),
                        .FavoriteCollection = GetFavoriteCollectionViewModel()
            }

            Dim SelectedFavorite As ViewFilter = GetSelectedViewFilter()

            If SelectedFavorite IsNot Nothing Then
                SearchPanelViewModel.SelectedFavorite = FavoriteViewModelMapper.GetViewModel(SelectedFavorite)
            End If

            Return SearchPanelViewModel
        End Function

        ''' <summary>
        ''' Rebuilt on each call so newly saved favorites appear, while existing favorites keep the
        ''' combo item the mapper gave them, which keeps the current selection matching.
        ''' </summary>
        Private Function GetFavoriteCollectionViewModel() As IEnumerable(Of ComboBoxItemViewModel)
            Dim FavoriteCollection As New List(Of ComboBoxItemViewModel)

            For Each Model As ViewFilter In SelectedView.ViewFilter
                If Not FavoriteViewModelMapper.HasViewModel(Model) Then
                    FavoriteViewModelMapper.SetViewModel(Model, New ComboBoxItemViewModel With {.Value = Model.Title})
                End If
                FavoriteCollection.Add(FavoriteViewModelMapper.GetViewModel(Model))
            Next

            Return FavoriteCollection
        End Function

#End Region

#Region "Product"

        ''' <summary>
        ''' Created once and reused until a handler sets the field to Nothing; only top-level
        ''' categories are listed, sorted by title.
        ''' </summary>
        Private Function GetProductSearchViewModel() As ProductSearchViewModel
            If ProductSearchViewModel Is Nothing Then
                ProductSearchViewModel = New ProductSearchViewModel With {
                    .CategoryCollection = DB.Category.Where(Function(x) x.Parent Is Nothing).OrderBy(Function(x) x.Title).ToList(),
                    .SelectedCategory = New List(Of Ralvaro.Platform.Database.Category)
                }
            End If

            Return ProductSearchViewModel
        End Function

#End Region

#Region "Sell"

        Private Function GetSellSearchViewModel() As SellSearchViewModel
            If SellSearchViewModel Is Nothing Then
                SellSearchViewModel = New SellSearchViewModel With {
                    .StatusCollection = GetSellSearchStatusViewModel(),
                    .DeliveryTypeCollection = GetSellSearchDeliveryViewModel(),
                    .PaymentTypeCollection = GetSellSearchPaymentViewModel()
                }
            End If

            Return SellSearchViewModel
        End Function

#End Region

#Region "IntegrationAukroItem"

        ''' <summary>
        ''' Account and status lists are fixed when the model is first built, but the category tree
        ''' is rebuilt on every call to match the items now stored.
        ''' </summary>
        Private Function GetIntegrationAukroItemSearchViewModel() As IntegrationAukroItemSearchViewModel
            If IntegrationAukroItemSearchViewModel Is Nothing Then
                IntegrationAukroItemSearchViewModel = New IntegrationAukroItemSearchViewModel With {
                    .AccountCollection = GetIntegrationAukroAccountViewModelCollection(),
                    .StatusCollection = IntegrationAukroItemStatusViewModelCollection.Values
                }
            End If

            ' Distinct category ids that items actually use; categories outside this set and with
            ' no used descendants are left out of the tree.
            Dim CategoryIDs As List(Of Integer) = DB.IntegrationAukroItem.
                Where(Function(x) x.CategoryId.HasValue).
                Select(Function(x) x.CategoryId.Value).Distinct().ToList()

            Dim CategoryCollection As New List(Of TreeNodeViewModel)

            For Each CategoryModel As IntegrationAukroCategoryDefinition In My.Application.DefinitionRepository.IntegrationAukroCategory
                Dim CategoryViewModel As TreeNodeViewModel = GetIntegrationAukroCategoryViewModel(CategoryModel, CategoryIDs)

                If CategoryViewModel IsNot Nothing Then
                    CategoryCollection.Add(CategoryViewModel)
                End If
            Next

            ' A tree with a single root is expanded so its children are visible without a click.
            If CategoryCollection.Count = 1 Then
                CategoryCollection.Single().Expanded = True
            End If

            IntegrationAukroItemSearchViewModel.CategoryCollection = CategoryCollection

            Return IntegrationAukroItemSearchViewModel
        End Function

        ''' <summary>
        ''' Accounts are sorted by login; the mapper keeps one combo item per account across
        ''' rebuilds.
        ''' </summary>
        Private Function GetIntegrationAukroAccountViewModelCollection() As IEnumerable(Of ComboBoxItemViewModel)
            Return (From Model As IntegrationAukroAccountDefinition In My.Application.DefinitionRepository.IntegrationAukroAccount Order By Model.Login Select GetIntegrationAukroAccountViewModel(Model)).ToList()
        End Function

        Private Function GetIntegrationAukroAccountViewModel(Model As IntegrationAukroAccountDefinition) As ComboBoxItemViewModel
            If Not IntegrationAukroAccountViewModelMapper.HasViewModel(Model) Then
                IntegrationAukroAccountViewModelMapper.SetViewModel(Model, New ComboBoxItemViewModel With {.Value = Model.Login})
            End If

            Return IntegrationAukroAccountViewModelMapper.GetViewModel(Model)
        End Function

        Private Function GetIntegrationAukroCategoryViewModel(CategoryModel As IntegrationAukroCategoryDefinition, CategoryIDs As IEnumerable(Of Integer)) As TreeNodeViewModel
            ' Each category node is built once and then reused through
            ' IntegrationAukroItemCategoryViewModelMapper, so its Checked state carries over
            ' between calls, while its ChildCollection is replaced on each call. ChildCollection is a lazy query that runs
            ' again each time it is enumerated and hands back the same reused child nodes.
            Dim Collection As IEnumerable(Of TreeNodeViewModel) = CategoryModel.ChildCollection.
                Select(Function(x) GetIntegrationAukroCategoryViewModel(x, CategoryIDs)).
                Where(Function(x) x IsNot Nothing)

            ' Example: root A has children B and C, and only B's id is in CategoryIDs. B is kept,
            ' C returns Nothing, and A is kept because its filtered children are not empty.
            If CategoryIDs.Contains(CategoryModel.Id) OrElse Collection.Any() Then
                If Not IntegrationAukroItemCategoryViewModelMapper.HasViewModel(CategoryModel) Then
                    IntegrationAukroItemCategoryViewModelMapper.SetViewModel(CategoryModel, New TreeNodeViewModel With {.Name = CategoryModel.Name, .ChildCollection = Collection})
                End If
                IntegrationAukroItemCategoryViewModelMapper.GetViewModel(CategoryModel).ChildCollection = Collection

                Return IntegrationAukroItemCategoryViewModelMapper.GetViewModel(CategoryModel)
            End If

            Return Nothing
        End Function

#End Region

#Region "Sell"

        ''' <summary>
        ''' Only enabled delivery types are offered, ordered by Sequence; statuses and payment types
        ''' below are ordered the same way but not filtered.
        ''' </summary>
        Private Function GetSellSearchDeliveryViewModel() As IEnumerable(Of ComboBoxItemViewModel)
            Dim Collection As IEnumerable(Of DeliveryTypeDefinition) = My.Application.DefinitionRepository.DeliveryType
            Dim ViewModelCollection As New List(Of ComboBoxItemViewModel)

            For Each Model As DeliveryTypeDefinition In Collection.Where(Function(x) x.Enabled).OrderBy(Function(x) x.Sequence)
                If Not DeliveryViewModelMapper.HasViewModel(Model) Then
                    DeliveryViewModelMapper.SetViewModel(Model, New ComboBoxItemViewModel With {.Value = Model.Name})
                End If
                ViewModelCollection.Add(DeliveryViewModelMapper.GetViewModel(Model))
            Next

            Return ViewModelCollection
        End Function

        Private Function GetSellSearchStatusViewModel() As IEnumerable(Of ComboBoxItemViewModel)
            Return (From Model As SellStatusDefinition In My.Application.DefinitionRepository.SellStatus Order By Model.Sequence Select GetSellStatusViewModel(Model)).ToList()
        End Function

        Private Function GetSellStatusViewModel(Model As SellStatusDefinition) As ComboBoxItemViewModel
            If Not StatusViewModelMapper.HasViewModel(Model) Then
                StatusViewModelMapper.SetViewModel(Model, New ComboBoxItemViewModel With {.Value = Model.Name})
            End If

            Return StatusViewModelMapper.GetViewModel(Model)
        End Function

        Private Function GetSellSearchPaymentViewModel() As IEnumerable(Of ComboBoxItemViewModel)
            Return (From Model As PaymentTypeDefinition In My.Application.DefinitionRepository.PaymentType Order By Model.Sequence Select GetSellPaymentViewModel(Model)).ToList()
        End Function

        Private Function GetSellPaymentViewModel(Model As PaymentTypeDefinition) As ComboBoxItemViewModel
            If Not PaymentViewModelMapper.HasViewModel(Model) Then
                Dim ViewModel As New ComboBoxItemViewModel With {
                        .Value = Model.Name
                    }
                PaymentViewModelMapper.SetViewModel(Model, ViewModel)
            End If

            Return PaymentViewModelMapper.GetViewModel(Model)
        End Function

#End Region

#Region "IntegrationAukroOffer"

        ''' <summary>
        ''' Mirrors the item panel but reads category ids from offers and has no status list.
        ''' </summary>
        Private Function GetIntegrationAukroOfferSearchViewModel() As IntegrationAukroOfferSearchViewModel
            If IntegrationAukroOfferSearchViewModel Is Nothing Then
                IntegrationAukroOfferSearchViewModel = New IntegrationAukroOfferSearchViewModel With {
                    .AccountCollection = GetIntegrationAukroAccountViewModelCollection()
                }
            End If

            Dim CategoryIDs As List(Of Integer) = DB.IntegrationAukroOffer.
                Where(Function(x) x.CategoryId.HasValue).
                Select(Function(x) x.CategoryId.Value).Distinct().ToList()

            Dim CategoryCollection As New List(Of TreeNodeViewModel)

            For Each CategoryModel As IntegrationAukroCategoryDefinition In My.Application.DefinitionRepository.IntegrationAukroCategory
                Dim CategoryViewModel As TreeNodeViewModel = GetIntegrationAukroCategoryViewModel(CategoryModel, CategoryIDs)

                If CategoryViewModel IsNot Nothing Then
                    CategoryCollection.Add(CategoryViewModel)
                End If
            Next

            If CategoryCollection.Count = 1 Then
                CategoryCollection.Single().Expanded = True
            End If

            IntegrationAukroOfferSearchViewModel.CategoryCollection = CategoryCollection

            Return IntegrationAukroOfferSearchViewModel
        End Function

#End Region

#End Region

#Region "GridEvents"

        ''' <summary>
        ''' Left clicks only; sorting is done by the database query, so the click changes the view's
        ''' sort and calls Refresh instead of sorting the grid.
        ''' </summary>
        Private Sub Grid_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)
            If e.Button = MouseButtons.Left Then
                Dim Column As DataGridViewColumn = GridControl.GridView.Columns(e.ColumnIndex)

                ' Clicking the current sort column flips its direction; True means ascending, as
                ' GetSortOrder shows.
                If SelectedView.SortColumn IsNot Nothing AndAlso SelectedView.SortColumn.Header = Column.DataPropertyName Then
                    SelectedView.SortOrder = Not SelectedView.SortOrder
                Else
                    ' Each grid column's DataPropertyName must match exactly one view column
                    ' header, or Single throws.
                    Dim SortColumn As ViewColumn = SelectedView.ViewColumn.Single(Function(x) x.Header = Column.DataPropertyName)

                    ' The sell Availability column is excluded from sorting here as well as by its
                    ' NotSortable mode in LoadColumns.
                    If SortColumn.IdView = "sell" And SortColumn.Header = "Availability" Then
                        Exit Sub
                    End If

                    SelectedView.SortColumn = SortColumn
                    SelectedView.SortOrder = True
                End If

                Refresh()
            End If
        End Sub

        Private Sub Grid_KeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.Enter Then
                If (EntityViewController IsNot Nothing) AndAlso SelectionEnabled Then
                    EntityViewController.HandleSelectRequest(e)
                End If

                ' Stops the grid from moving to the next row on Enter, so the row that was acted
                ' on stays current.
                e.SuppressKeyPress = True
                RaiseEvent RowSelected(e)
            End If
        End Sub

        Private Sub Grid_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs)
            ' RowIndex is -1 for header double-clicks, which must not open a row; RowSelected is
            ' still raised below for every double-click.
            If (EntityViewController IsNot Nothing) AndAlso SelectionEnabled AndAlso e.RowIndex >= 0 Then
                EntityViewController.HandleSelectRequest(e)
            End If

            RaiseEvent RowSelected(e)
        End Sub

        ''' <summary>
        ''' Colors each row through the view's painter after every rebind; views without a painter
        ''' are left unchanged and painting errors only reach the console.
        ''' </summary>
        Private Sub Grid_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs)
            Try
                Dim Painter As IDataGridViewRowPainter = RowPainterResolver.Resolve(SelectedView.Id)
                If Painter IsNot Nothing Then
                    For Each Row As DataGridViewRow In GridControl.GridView.Rows
                        Painter.Paint(Row)
                    Next
                End If
            Catch Exc As Exception
                Console.WriteLine(Exc.Message)
            End Try
        End Sub

#End Region

#Region "SearchBoxEvents"

        ''' <summary>
        ''' A pinned search keeps the box open and only returns focus to the grid; an unpinned one
        ''' closes on Escape.
        ''' </summary>
        Private Sub SearchBox_SearchEscapeRequest()
            If My.Settings.SearchEnabled Then
                GridControl.GridView.Select()
            Else
                SearchBox_SearchCloseRequest()
            End If
        End Sub

        ''' <summary>
        ''' Replaces any previous search with the typed expression, remembers the selected favorite
        ''' on the view, and returns to the first page.
        ''' </summary>
        Private Sub SearchBox_SearchRequest(Value As String)
            ClearSearch()

            ' The favorite's id is stored as text in SelectedView.Filter, which
            ' GetSelectedViewFilter parses on the next Load.
            Dim ViewModel As SearchBoxViewModel = GridControl.SearchBox.SaveViewModel()
            If ViewModel.SelectedFavorite IsNot Nothing Then
                SelectedView.Filter = FavoriteViewModelMapper.GetModel(ViewModel.SelectedFavorite).Id.ToString()
            Else
                SelectedView.Filter = String.Empty
            End If


            ' Vyhledávání
            If Value.Trim() <> String.Empty Then
                ' Blank or whitespace-only input skips this block, so the search only clears the
                ' filter and shows all rows.
                Dim ConstraintResolver As ConstraintResolver = New ConstraintResolver(DB)

                Try
                    ' An invalid expression shows an error and returns early; the previous search
                    ' constraint is already gone, but the page is not refreshed.
                    SearchConstraint = ConstraintResolver.Resolve(Value, SelectedView.Id)
                Catch Exc As InvalidExpressionException
                    MessageBox.Show("Zadaný výraz není platný.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End Try

                ' A product search decides by itself whether disabled products appear, so the
                ' fixed Enabled = 1 filter is dropped.
                If CurrentViewName = "product" AndAlso Constraint.Contains(ArchivedProductConstraint) Then
                    Constraint.Remove(ArchivedProductConstraint)
                End If

                AddConstraint(SearchConstraint)
            End If

            ' A new filter can shrink the row count, so paging restarts at offset 0; NavigateFirst
            ' also refreshes the grid.
            NavigateFirst()
            GridControl.GridView.Select()
        End Sub

        ''' <summary>
        ''' Overwrites the selected favorite's saved expression; Save is only enabled while a
        ''' favorite is selected, so GetModel receives a mapped item.
        ''' </summary>
        Private Sub SearchBox_SearchSaveRequest(Value As String)
            Dim ViewModel As SearchBoxViewModel = GridControl.SearchBox.SaveViewModel()
            Dim Model As ViewFilter = FavoriteViewModelMapper.GetModel(ViewModel.SelectedFavorite)
            Model.Content = Value

            DB.SaveChanges()

            SelectedView.Filter = Model.Id.ToString()

            Dim SearchButtonViewModel As SearchButtonViewModel = GetSearchButtonViewModel(ViewModel.SelectedFavorite, ViewModel.SearchExpression)
            GridControl.SearchBox.LoadViewModel(SearchButtonViewModel)
        End Sub

        ''' <summary>
        ''' Asks for a title and stores the expression as a new favorite of the current view, then
        ''' selects it in the box.
        ''' </summary>
        Private Sub SearchBox_SearchSaveAsRequest(Value As String)
            Using InputForm As New InputForm("Nový filtr", "Zadejte název pro nový filtr", Value, False)

            If InputForm.ShowDialog() = DialogResult.OK Then
                Dim Model As ViewFilter = DB.ViewFilter.Create()
                Model.IdView = SelectedView.Id
                Model.Title = InputForm.Input
                Model.Content = Value

                DB.ViewFilter.Add(Model)
                ' Saving before reading Model.Id lets a database-generated id be stored in
                ' SelectedView.Filter.
                DB.SaveChanges()

                SelectedView.Filter = Model.Id.ToString()

                Dim ViewModel As SearchBoxViewModel = GridControl.SearchBox.SaveViewModel()
                ' The favorite list is rebuilt so the new favorite gets its mapper entry before it
                ' is selected.
                ViewModel.FavoriteCollection = GetFavoriteCollectionViewModel()
                ViewModel.SelectedFavorite = FavoriteViewModelMapper.GetViewModel(Model)
                ViewModel.SearchButton = GetSearchButtonViewModel(ViewModel.SelectedFavorite, ViewModel.SearchExpression)
                GridControl.SearchBox.LoadViewModel(ViewModel)
            End If
            End Using
        End Sub

        Private Sub SearchBox_SearchExpressionChanged(Value As String)
            ' Logika pro podmíněnou aktivitu buttonů SearchSave a SearchDelete

            Dim ViewModel As SearchBoxViewModel = GridControl.SearchBox.SaveViewModel()

            ' Hledání obsahuje nějaký výraz
            Dim SearchButtonViewModel As SearchButtonViewModel = GetSearchButtonViewModel(ViewModel.SelectedFavorite, Value)
            GridControl.SearchBox.LoadViewModel(SearchButtonViewModel)
        End Sub

        ''' <summary>
        ''' Save needs a favorite whose stored text differs from the expression, Save As needs any
        ''' text, and Delete needs a selected favorite.
        ''' </summary>
        Private Function GetSearchButtonViewModel(SelectedFavorite As ComboBoxItemViewModel, SearchExpression As String) As SearchButtonViewModel
            Return New SearchButtonViewModel With {
                .SaveEnabled = HasSaveButtonEnabled(SelectedFavorite, SearchExpression),
                .SaveAsEnabled = Not String.IsNullOrEmpty(SearchExpression),
                .DeleteEnabled = SelectedFavorite IsNot Nothing
            }
        End Function

        Private Function HasSaveButtonEnabled(SelectedFavorite As ComboBoxItemViewModel, SearchExpression As String) As Boolean
            If SelectedFavorite Is Nothing Then
                Return False
            End If

            ' Example: a favorite saved as "Price > 10" with the same text in the box keeps Save
            ' disabled; typing "Price > 100" enables it.
            Return FavoriteViewModelMapper.GetModel(SelectedFavorite).Content <> SearchExpression
        End Function

        ''' <summary>
        ''' Deletes the selected favorite, restores the unfiltered product state, and either resets
        ''' the box or hides it, depending on whether search is pinned.
        ''' </summary>
        Private Sub SearchBox_SearchDeleteRequest()
            Dim DeleteModel As ViewFilter = FavoriteViewModelMapper.GetModel(GridControl.SearchBox.SaveViewModel().SelectedFavorite)
            DB.ViewFilter.Remove(DeleteModel)
            DB.SaveChanges()

            SelectedView.Filter = String.Empty

            ' With the favorite gone the view has no search filter, so the fixed product filter
            ' returns.
            If CurrentViewName = "product" AndAlso Not Constraint.Contains(ArchivedProductConstraint) Then
                Constraint.Add(ArchivedProductConstraint)
            End If

            ClearSearch()

            If My.Settings.SearchEnabled Then
                Dim Model As SearchBoxViewModel = GetSearchBoxViewModel()
                GridControl.SearchBox.LoadViewModel(Model)
            Else
                DisableSearch()
            End If

            Refresh()
        End Sub

        ''' <summary>
        ''' Switching mode is stored in the settings, so the next Load of any view opens the simple
        ''' panel where one exists.
        ''' </summary>
        Private Sub SearchBox_SearchTypeRequest()
            My.Settings.SearchType = SearchType.SIMPLE
            InitializeSearch()
            Refresh()
        End Sub

        ''' <summary>
        ''' The pinned flag decides whether search stays open on the next Load and what Escape does;
        ''' only the pin arrow is reloaded here.
        ''' </summary>
        Private Sub SearchBox_SearchPinRequest()
            My.Settings.SearchEnabled = Not My.Settings.SearchEnabled

            Dim ViewModel As PinDirection = GetPinDirectionViewModel()
            GridControl.SearchBox.LoadViewModel(ViewModel)
        End Sub

        ''' <summary>
        ''' Closing clears the stored favorite and unpins search, so the next Load starts without a
        ''' filter.
        ''' </summary>
        Private Sub SearchBox_SearchCloseRequest()
            ' Schování SearchBoxu
            My.Settings.SearchEnabled = False
            SelectedView.Filter = String.Empty

            Dim Model As SearchBoxViewModel = GetSearchBoxViewModel()
            GridControl.SearchBox.LoadViewModel(Model)

            ' Only this controller's search constraint is removed; other constraints stay, and
            ' DisableSearch restores the product filter.
            If SearchConstraint IsNot Nothing Then
                RemoveConstraint(SearchConstraint)
            End If

            DisableSearch()
            Refresh()
            GridControl.GridView.Select()
        End Sub

        ''' <summary>
        ''' Choosing a favorite only fills the expression field; the filter is applied when the user
        ''' runs the search.
        ''' </summary>
        Private Sub SearchBox_FavoriteSelectionChangeRequest(FavoriteSelection As ComboBoxItemViewModel)
            If FavoriteSelection IsNot Nothing Then
                Dim Favorite As ViewFilter = FavoriteViewModelMapper.GetModel(FavoriteSelection)

                GridControl.SearchBox.LoadViewModel(Favorite.Content)
            Else
                GridControl.SearchBox.LoadViewModel(String.Empty)
            End If
        End Sub

#End Region

#Region "SearchPanelEvents"

        ''' <summary>
        ''' Same behaviour as the box's Escape: pinned returns focus to the grid, unpinned closes
        ''' the panel.
        ''' </summary>
        Private Sub SearchPanel_SearchEscapeEvent()
            If My.Settings.SearchEnabled Then
                GridControl.GridView.Select()
            Else
                SearchPanel_SearchCloseRequest()
            End If
        End Sub

        ''' <summary>
        ''' Rebuilds the search constraint from either the selected favorite or the visible panel's
        ''' fields, then returns to the first page.
        ''' </summary>
        Private Sub SearchPanel_SearchRequest()
            ClearSearch()

            Dim ViewModel As SearchPanelViewModel = GridControl.SearchPanel.SaveViewModel()
            If ViewModel.SelectedFavorite IsNot Nothing Then
                Dim Model As ViewFilter = FavoriteViewModelMapper.GetModel(ViewModel.SelectedFavorite)
                ' A favorite selected in the panel overrides the panel fields; its expression goes
                ' through the advanced resolver and is silently ignored if invalid.
                SetSearchFilter(Model, CurrentViewName)

                SelectedView.Filter = Model.Id.ToString()
            Else
                SelectedView.Filter = String.Empty

                ' Logika pro odebrání konstraintu pro produkty
                Select Case CurrentViewName
                    Case "sell"
                        SellSearchViewModel = GridControl.SearchPanel.SellSearchControl.SaveViewModel()
                        SearchConstraint = ResolveSearchConstraint(SellSearchViewModel)

                        If SearchConstraint IsNot Nothing Then
                            AddConstraint(SearchConstraint)
                        End If
                    Case "product"
                        ' Product panel searches carry their own Enabled = 1 clause unless
                        ' Archived is ticked, so the fixed filter is removed to let Archived show
                        ' disabled rows.
                        If Constraint.Contains(ArchivedProductConstraint) Then
                            Constraint.Remove(ArchivedProductConstraint)
                        End If

                        ProductSearchViewModel = GridControl.SearchPanel.ProductSearchControl.SaveViewModel()
                        SearchConstraint = ResolveSearchConstraint(ProductSearchViewModel)

                        If SearchConstraint IsNot Nothing Then
                            AddConstraint(SearchConstraint)
                        End If
                    Case "shop_aukro_item"
                        IntegrationAukroItemSearchViewModel = GridControl.SearchPanel.IntegrationAukroItemSearchControl.SaveViewModel()
                        SearchConstraint = ResolveSearchConstraint(IntegrationAukroItemSearchViewModel)

                        If SearchConstraint IsNot Nothing Then
                            AddConstraint(SearchConstraint)
                        End If
                    Case "integration_aukro_offer"
                        IntegrationAukroOfferSearchViewModel = GridControl.SearchPanel.IntegrationAukroOfferSearchControl.SaveViewModel()
                        SearchConstraint = ResolveSearchConstraint(IntegrationAukroOfferSearchViewModel)

                        If SearchConstraint IsNot Nothing Then
                            AddConstraint(SearchConstraint)
                        End If
                End Select
            End If

            NavigateFirst()
            GridControl.GridView.Select()
        End Sub

        ''' <summary>
        ''' Switches the stored mode to advanced and reopens search as the box.
        ''' </summary>
        Private Sub SearchPanel_SearchTypeRequest()
            My.Settings.SearchType = SearchType.ADVANCED
            InitializeSearch()
            Refresh()
        End Sub

        ''' <summary>
        ''' Toggles pinning and reloads the panel and the product and sell controls with their
        ''' cached models, so typed values are kept.
        ''' </summary>
        Private Sub SearchPanel_SearchPinRequest()
            My.Settings.SearchEnabled = Not My.Settings.SearchEnabled

            GridControl.SearchPanel.LoadViewModel(GetSearchPanelViewModel())
            GridControl.SearchPanel.ProductSearchControl.LoadViewModel(GetProductSearchViewModel())
            GridControl.SearchPanel.SellSearchControl.LoadViewModel(GetSellSearchViewModel())
        End Sub

        ''' <summary>
        ''' Clears the field to Nothing before each getter, so the panel shows a fresh, empty model
        ''' after closing.
        ''' </summary>
        Private Sub SearchPanel_SearchCloseRequest()
            If SearchConstraint IsNot Nothing Then
                RemoveConstraint(SearchConstraint)
            End If

            Select Case CurrentViewName
                Case "sell"
                    SellSearchViewModel = Nothing
                    SellSearchViewModel = GetSellSearchViewModel()

                    GridControl.SearchPanel.SellSearchControl.LoadViewModel(SellSearchViewModel)
                Case "product"
                    If Constraint.Contains(ArchivedProductConstraint) = False Then
                        Constraint.Add(ArchivedProductConstraint)
                    End If

                    ProductSearchViewModel = Nothing
                    ProductSearchViewModel = GetProductSearchViewModel()

                    GridControl.SearchPanel.ProductSearchControl.LoadViewModel(ProductSearchViewModel)
                Case "shop_aukro_item"
                    IntegrationAukroItemSearchViewModel = Nothing
                    IntegrationAukroItemSearchViewModel = GetIntegrationAukroItemSearchViewModel()

                    GridControl.SearchPanel.IntegrationAukroItemSearchControl.LoadViewModel(IntegrationAukroItemSearchViewModel)
                Case "integration_aukro_offer"
                    IntegrationAukroOfferSearchViewModel = Nothing
                    IntegrationAukroOfferSearchViewModel = GetIntegrationAukroOfferSearchViewModel()

                    GridControl.SearchPanel.IntegrationAukroOfferSearchControl.LoadViewModel(IntegrationAukroOfferSearchViewModel)
            End Select

            DisableSearch()
            Refresh()

            GridControl.GridView.Select()
        End Sub

        ''' <summary>
        ''' Resets the panel fields and the stored favorite but keeps the panel open, then shows the
        ''' first unfiltered page.
        ''' </summary>
        Private Sub SearchPanel_SearchClearRequest()
            SelectedView.Filter = String.Empty
            If SearchConstraint IsNot Nothing Then
                RemoveConstraint(SearchConstraint)
            End If

            SearchPanelViewModel = GetSearchPanelViewModel()
            GridControl.SearchPanel.LoadViewModel(SearchPanelViewModel)

            Select Case CurrentViewName
                Case "sell"
                    SellSearchViewModel = Nothing
                    SellSearchViewModel = GetSellSearchViewModel()

                    GridControl.SearchPanel.SellSearchControl.LoadViewModel(SellSearchViewModel)
                Case "product"
                    If Constraint.Contains(ArchivedProductConstraint) = False Then
                        Constraint.Add(ArchivedProductConstraint)
                    End If

                    ProductSearchViewModel = Nothing
                    ProductSearchViewModel = GetProductSearchViewModel()

                    GridControl.SearchPanel.ProductSearchControl.LoadViewModel(ProductSearchViewModel)
                Case "shop_aukro_item"
                    ' Category nodes are reused from the mapper by the rebuild below, so their
                    ' Checked flags must be cleared first or the fresh model would show the old
                    ' selection.
                    If IntegrationAukroItemSearchViewModel IsNot Nothing Then
                        ClearIntegrationAukroItemCategorySelection(IntegrationAukroItemSearchViewModel.CategoryCollection)
                    End If

                    IntegrationAukroItemSearchViewModel = Nothing
                    IntegrationAukroItemSearchViewModel = GetIntegrationAukroItemSearchViewModel()

                    GridControl.SearchPanel.IntegrationAukroItemSearchControl.LoadViewModel(IntegrationAukroItemSearchViewModel)
                Case "integration_aukro_offer"
                    If IntegrationAukroOfferSearchViewModel IsNot Nothing Then
                        ClearIntegrationAukroOfferCategorySelection(IntegrationAukroOfferSearchViewModel.CategoryCollection)
                    End If

                    IntegrationAukroOfferSearchViewModel = Nothing
                    IntegrationAukroOfferSearchViewModel = GetIntegrationAukroOfferSearchViewModel()

                    GridControl.SearchPanel.IntegrationAukroOfferSearchControl.LoadViewModel(IntegrationAukroOfferSearchViewModel)
            End Select

            NavigateFirst()
            GridControl.GridView.Select()
        End Sub

        ''' <summary>
        ''' Unchecks every node at every depth; ChildCollection is enumerated again here, which
        ''' returns the same cached child nodes.
        ''' </summary>
        Private Sub ClearIntegrationAukroItemCategorySelection(CategoryCollection As IEnumerable(Of TreeNodeViewModel))
            For Each CategoryViewModel As TreeNodeViewModel In CategoryCollection
                CategoryViewModel.Checked = False
                ClearIntegrationAukroItemCategorySelection(CategoryViewModel.ChildCollection)
            Next
        End Sub

        Private Sub ClearIntegrationAukroOfferCategorySelection(CategoryCollection As IEnumerable(Of TreeNodeViewModel))
            For Each CategoryViewModel As TreeNodeViewModel In CategoryCollection
                CategoryViewModel.Checked = False
                ClearIntegrationAukroItemCategorySelection(CategoryViewModel.ChildCollection)
            Next
        End Sub

#End Region

#Region "EventArgs Construction"

        ''' <summary>
        ''' The toolbar comes from the entity controller when the view has one, and is Nothing
        ''' otherwise.
        ''' </summary>
        Private Function ConstructLoadedEventArgs() As LoadedEventArgs
            Return New LoadedEventArgs With {
                    .Title = SelectedView.Name,
                    .ToolBar = If(EntityViewController IsNot Nothing, EntityViewController.GetToolBar(), Nothing),
                    .Pagination = ConstructPaginationViewModel()
                }
        End Function

        Private Function ConstructReloadedEventArgs() As ReloadedEventArgs
            Return New ReloadedEventArgs With {
                    .Pagination = ConstructPaginationViewModel()
                }
        End Function

        ''' <summary>
        ''' Page numbers are one-based for display: offset 0 shows page 1.
        ''' </summary>
        Private Function ConstructPaginationViewModel() As PaginationViewModel
            Dim ViewModel As New PaginationViewModel

            ViewModel.FirstButtonEnabled = SelectedView.Offset > 0
            ViewModel.PreviousButtonEnabled = SelectedView.Offset > 0
            ViewModel.PageNumber = SelectedView.Offset + 1
            ' Next and Last are enabled only when the page came back full: with page size 20, a
            ' page of 20 rows enables them and a page of 13 disables them.
            ViewModel.NextButtonEnabled = (GridControl.GridView.Rows.Count = PageSize.Value)
            ViewModel.LastButtonEnabled = (GridControl.GridView.Rows.Count = PageSize.Value)

            Return ViewModel
        End Function

#End Region

#Region "Helper Methods"

        ''' <summary>
        ''' Example: constraints Enabled = 1 and Id = 5 give "(Enabled = 1) AND (Id = 5)"; an empty
        ''' list gives an empty string.
        ''' </summary>
        Private Function GetFilter() As String
            Return String.Join(" AND ", (From Item As IConstraint In Constraint Select $"({Item.ToSQL()})").ToArray())
        End Function

        Private Function GetLastPageOffset() As Integer
            ' Zero-based offset of the last page from the filtered row count. Example: 45 rows
            ' with page size 20 give (45 - 1) \ 20 = 2; 40 rows give 1; 0 rows give 0.
            Return Math.Max(0, (DB.GetViewRowCount(SelectedView.Id, GetFilter()) - 1) \ PageSize.Value)
        End Function

        Private Function GetSortOrder() As SortOrder
            If SelectedView.SortOrder Then
                Return SortOrder.Ascending
            Else
                Return SortOrder.Descending
            End If
        End Function

        Private Function IsCustomFilter(SearchFilter As String) As Boolean
            Dim ID As Integer

            Return Integer.TryParse(SearchFilter, ID)
        End Function

        ''' <summary>
        ''' Doubles backslashes and single quotes before a value is placed inside a quoted LIKE
        ''' pattern, so O'Neil becomes O''Neil.
        ''' </summary>
        Private Function EscapeSqlValue(Value As String) As String
            Return Value.Replace("\", "\\").Replace("'", "''")
        End Function

#End Region

#Region "ConstraintResolving"

        ''' <summary>
        ''' Each filled field adds one clause, and all clauses are ANDed into one constraint; text
        ''' fields match anywhere in the column through %value%.
        ''' </summary>
        Private Function ResolveSearchConstraint(ViewModel As ProductSearchViewModel) As IConstraint
            Dim Expression As New List(Of String)

            If ViewModel.Id.HasValue Then
                Expression.Add($"Id = {ViewModel.Id.Value}")
            End If
            If Not String.IsNullOrEmpty(ViewModel.Title) Then
                Expression.Add($"Title LIKE '%{EscapeSqlValue(ViewModel.Title)}%'")
            End If
            If Not String.IsNullOrEmpty(ViewModel.SKU) Then
                Expression.Add($"SKU LIKE '%{EscapeSqlValue(ViewModel.SKU)}%'")
            End If
            If Not String.IsNullOrEmpty(ViewModel.Place) Then
                Expression.Add($"Place LIKE '%{EscapeSqlValue(ViewModel.Place)}%'")
            End If
            ' Keeps products assigned to any of the selected categories, through the
            ' product_category link table and the view's Id.
            If ViewModel.SelectedCategory.Any() Then
                Expression.Add($"EXISTS (SELECT * FROM product_category AS pc WHERE pc.ProductId = view_product.Id AND pc.CategoryId IN ({String.Join(",", ViewModel.SelectedCategory.Select(Function(x) x.Id))}))")
            End If

            If ViewModel.IntegrationAukroItem.HasValue Then
                Expression.Add($"EXISTS (SELECT * FROM integration_aukro_item AS i WHERE i.ProductId = view_product.Id AND i.Id = {ViewModel.IntegrationAukroItem.Value})")
            End If

            ' Unless Archived is ticked, only enabled products match, which replaces the fixed
            ' filter removed by the callers.
            If Not ViewModel.Archived Then
                Expression.Add($"Enabled = 1")
            End If


            ' With no filled fields there is nothing to filter, so Nothing is returned and callers
            ' add no constraint.
            If Expression.Any() Then
                Return New Constraint(String.Join(" AND ", Expression))
            End If

            Return Nothing
        End Function

        ''' <summary>
        ''' Selected combo items are turned back into definition ids through the mappers that
        ''' created them for the panel.
        ''' </summary>
        Private Function ResolveSearchConstraint(ViewModel As SellSearchViewModel) As IConstraint
            Dim Expression As New List(Of String)

            If ViewModel.SelectedStatus IsNot Nothing Then
                Expression.Add($"IdStatus = {StatusViewModelMapper.GetModel(ViewModel.SelectedStatus).Id}")
            End If
            If ViewModel.SelectedDeliveryType IsNot Nothing Then
                Expression.Add($"IdDelivery = {DeliveryViewModelMapper.GetModel(ViewModel.SelectedDeliveryType).Id}")
            End If
            If ViewModel.SelectedPaymentType IsNot Nothing Then
                Expression.Add($"IdPayment = {PaymentViewModelMapper.GetModel(ViewModel.SelectedPaymentType).Id}")
            End If
            If ViewModel.Id.HasValue Then
                Expression.Add($"Id = {ViewModel.Id.Value}")
            End If
            If ViewModel.IntegrationShopOrderId.HasValue Then
                Expression.Add($"ShopOrderCode = {ViewModel.IntegrationShopOrderId.Value}")
            End If
            If Not String.IsNullOrEmpty(ViewModel.Customer) Then
                Expression.Add($"Customer LIKE '%{EscapeSqlValue(ViewModel.Customer)}%'")
            End If
            If Not String.IsNullOrEmpty(ViewModel.Mail) Then
                Expression.Add($"Email LIKE '%{EscapeSqlValue(ViewModel.Mail)}%'")
            End If
            If Not String.IsNullOrEmpty(ViewModel.Item) Then
                Expression.Add($"EXISTS (SELECT * FROM sell_item AS si WHERE si.IdSell = view_sell.Id AND si.Title LIKE '%{EscapeSqlValue(ViewModel.Item)}%')")
            End If
            If ViewModel.IntegrationAukroItem.HasValue Then
                Expression.Add($"EXISTS (SELECT * FROM sell_item AS si INNER JOIN integration_aukro_deal AS iad ON iad.SellItemId = si.Id WHERE si.IdSell = view_sell.Id AND iad.IntegrationAukroItemId = {ViewModel.IntegrationAukroItem.Value})")
            End If
            If Not String.IsNullOrEmpty(ViewModel.IntegrationAukroCustomer) Then
                Expression.Add($"EXISTS (SELECT * FROM sell_item AS si INNER JOIN integration_aukro_deal AS iad ON iad.SellItemId = si.Id INNER JOIN integration_aukro_customer AS iac ON iac.Id = iad.IntegrationAukroCustomerId WHERE si.IdSell = view_sell.Id AND iac.Username LIKE '%{EscapeSqlValue(ViewModel.IntegrationAukroCustomer)}%')")
            End If
            If ViewModel.Date.HasValue Then
                ' The date is written as yyyy-MM-dd and compared with the operator chosen in the
                ' panel.
                Expression.Add($"DateCreated {ResolveDateOperator(ViewModel.DateOperator)} '{ViewModel.Date:yyyy-MM-dd}'")
            End If

            If Expression.Any() Then
                Return New Constraint(String.Join(" AND ", Expression))
            End If

            Return Nothing
        End Function

        ''' <summary>
        ''' Builds the item panel filter; the status clause uses the byte key of the selected fixed
        ''' status item.
        ''' </summary>
        Private Function ResolveSearchConstraint(ViewModel As IntegrationAukroItemSearchViewModel) As IConstraint
            Dim Expression As New List(Of String)

            If ViewModel.SelectedStatus IsNot Nothing Then
                Expression.Add($"IdStatus = {IntegrationAukroItemStatusViewModelCollection.Single(Function(x) x.Value Is ViewModel.SelectedStatus).Key}")
            End If
            If ViewModel.SelectedAccount IsNot Nothing Then
                Expression.Add($"IdAccount = {IntegrationAukroAccountViewModelMapper.GetModel(ViewModel.SelectedAccount).Id}")
            End If
            If ViewModel.Id.HasValue Then
                Expression.Add($"Id = {ViewModel.Id.Value}")
            End If
            If Not String.IsNullOrEmpty(ViewModel.Title) Then
                ' Every word must appear somewhere in the title. Example: "red  shoe" gives Title
                ' LIKE '%red%' AND Title LIKE '%shoe%'.
                Dim Matches As MatchCollection = Regex.Matches(ViewModel.Title, "[^\s]+")

                If Matches.OfType(Of Match)().Any() Then
                    Expression.Add(String.Join(" AND ", Matches.OfType(Of Match)().Select(Function(Match As Match) $"Title LIKE '%{EscapeSqlValue(Match.Value)}%'")))
                End If
            End If

            ' Checked nodes are collected at every depth, so checking a parent does not by itself
            ' include its children's ids.
            Dim CategoryIDs As IEnumerable(Of Integer) = ResolveSelectedIntegrationAukroItemCategoryIDs(ViewModel.CategoryCollection)
            If CategoryIDs.Any() Then
                Expression.Add($"IntegrationAukroCategoryId IN ({String.Join(",", CategoryIDs)})")
            End If

            If Expression.Any() Then
                Return New Constraint(String.Join(" AND ", Expression))
            End If

            Return Nothing
        End Function

        ''' <summary>
        ''' Same pattern as the item panel, but with the offer column names AccountId and IdCategory
        ''' and a plain title match.
        ''' </summary>
        Private Function ResolveSearchConstraint(ViewModel As IntegrationAukroOfferSearchViewModel) As IConstraint
            Dim Expression As New List(Of String)

            If ViewModel.SelectedAccount IsNot Nothing Then
                Expression.Add($"AccountId = {IntegrationAukroAccountViewModelMapper.GetModel(ViewModel.SelectedAccount).Id}")
            End If
            If ViewModel.Id.HasValue Then
                Expression.Add($"Id = {ViewModel.Id.Value}")
            End If
            If Not String.IsNullOrEmpty(ViewModel.Title) Then
                Expression.Add($"Title LIKE '%{EscapeSqlValue(ViewModel.Title)}%'")
            End If

            Dim CategoryIDs As IEnumerable(Of Integer) = ResolveSelectedIntegrationAukroItemCategoryIDs(ViewModel.CategoryCollection)
            If CategoryIDs.Any() Then
                Expression.Add($"IdCategory IN ({String.Join(",", CategoryIDs)})")
            End If

            If Expression.Any() Then
                Return New Constraint(String.Join(" AND ", Expression))
            End If

            Return Nothing
        End Function

        ''' <summary>
        ''' Walks the whole tree depth first. Example: checked parent 10 with checked child 12 gives
        ''' 10, 12.
        ''' </summary>
        Private Function ResolveSelectedIntegrationAukroItemCategoryIDs(Categories As IEnumerable(Of TreeNodeViewModel)) As IEnumerable(Of Integer)
            Dim IDs As New List(Of Integer)

            For Each ViewModel As TreeNodeViewModel In Categories
                If ViewModel.Checked Then
                    IDs.Add(IntegrationAukroItemCategoryViewModelMapper.GetModel(ViewModel).Id)
                End If

                IDs.AddRange(ResolveSelectedIntegrationAukroItemCategoryIDs(ViewModel.ChildCollection))
            Next

            Return IDs
        End Function

        Private Function ResolveDateOperator(ViewModel As DateOperatorType) As String
            Select Case ViewModel
                Case DateOperatorType.LessOrEqual
                    Return "<="
                Case DateOperatorType.Equal
                    Return "="
                Case DateOperatorType.GreaterOrEqual
                    Return ">="
                Case Else
                    Return Nothing
            End Select
        End Function

        ''' <summary>
        ''' Used for saved favorites: an invalid saved expression yields Nothing instead of a
        ''' message box.
        ''' </summary>
        Private Function ResolveSearchConstraint(Query As String, ViewName As String) As IConstraint
            Dim ConstraintResolver As ConstraintResolver = New ConstraintResolver(DB)

            Try
                Return ConstraintResolver.Resolve(Query, ViewName)
            Catch Exc As InvalidExpressionException
                Return Nothing
            End Try
        End Function

#End Region

#Region "ViewOperations"

        ''' <summary>
        ''' Stores the page and refreshes, so Reloaded carries the new pagination.
        ''' </summary>
        Private Sub ChangeOffset(Offset As Integer)
            SelectedView.Offset = Offset
            Refresh()
        End Sub

#End Region

#Region "Search"

        ''' <summary>
        ''' Removes the current search constraint from the list and forgets it, so the next search
        ''' starts clean.
        ''' </summary>
        Private Sub ClearSearch()
            If SearchConstraint IsNot Nothing Then
                RemoveConstraint(SearchConstraint)
            End If
            SearchConstraint = Nothing
        End Sub

        ''' <summary>
        ''' Unpins and hides both search areas, drops the panel models so the next search starts
        ''' empty, and restores the product filter.
        ''' </summary>
        Private Sub DisableSearch()
            My.Settings.SearchEnabled = False
            SearchEnabled = False

            SellSearchViewModel = Nothing
            ProductSearchViewModel = Nothing
            IntegrationAukroItemSearchViewModel = Nothing
            IntegrationAukroOfferSearchViewModel = Nothing

            ' SearchEnabled was just set to False, so both containers end up collapsed whatever
            ' the search type.
            GridControl.SearchBoxContainer.Panel1Collapsed = My.Settings.SearchType <> SearchType.ADVANCED OrElse Not My.Settings.SearchEnabled

            GridControl.SearchPanelContainer.Panel1Collapsed = Not SearchPanelView.Contains(CurrentViewName) OrElse My.Settings.SearchType <> SearchType.SIMPLE OrElse Not My.Settings.SearchEnabled

            If CurrentViewName = "product" AndAlso (Not Constraint.Contains(ArchivedProductConstraint)) Then
                Constraint.Add(ArchivedProductConstraint)
            End If

            RaiseEvent SearchDisableCompleted()
        End Sub

        ''' <summary>
        ''' Shows the box for advanced or the panel for simple, and within the panel only the
        ''' control that belongs to the current view.
        ''' </summary>
        Private Sub EnableSearch(Type As SearchType)
            SearchEnabled = True
            GridControl.SearchBoxContainer.Panel1Collapsed = Type <> SearchType.ADVANCED
            GridControl.SearchPanelContainer.Panel1Collapsed = Type = SearchType.ADVANCED

            If Type = SearchType.SIMPLE Then
                GridControl.SearchPanel.ProductSearchControl.Visible = CurrentViewName = "product"
                GridControl.SearchPanel.SellSearchControl.Visible = CurrentViewName = "sell"
                GridControl.SearchPanel.IntegrationAukroItemSearchControl.Visible = CurrentViewName = "shop_aukro_item"
                GridControl.SearchPanel.IntegrationAukroOfferSearchControl.Visible = CurrentViewName = "integration_aukro_offer"
            End If

            RaiseEvent SearchEnableCompleted(Type)
        End Sub

#End Region

#Region "State"

        ''' <summary>
        ''' Recreates every grid column from the view's column records, in the user's saved order
        ''' and width.
        ''' </summary>
        Private Sub LoadColumns()
            GridControl.GridView.Columns.Clear()

            ' Only columns with a user setting are shown, ordered by the saved display index.
            Dim ViewColumnCollection As List(Of ViewColumn) = SelectedView.ViewColumn.Where(Function(x) x.ViewColumnUser IsNot Nothing).OrderBy(Function(x) x.ViewColumnUser.Index).ToList()
            For Each Column As ViewColumn In ViewColumnCollection
                Dim NewColumn As DataGridViewColumn

                ' These view and column pairs use the text-and-image column, which can draw an
                ' image beside the text.
                If (SelectedView.Id = "customer" And Column.Header = "InvFullName") OrElse
                   (SelectedView.Id = "payment" And Column.Header = "Source") OrElse
                   (SelectedView.Id = "product" And Column.Header = "Id") OrElse
                   (SelectedView.Id = "sell" And Column.Header = "Customer") OrElse
                   (SelectedView.Id = "sell" And Column.Header = "Id") OrElse
                   (SelectedView.Id = "sell" And Column.Header = "MailCount") Then
                    NewColumn = New TextAndImageColumn With {
                    .DataPropertyName = Column.Header
                }

                    If (SelectedView.Id = "product" And Column.Header = "Id") OrElse
                       (SelectedView.Id = "sell" And Column.Header = "Id") Then
                        NewColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If
                Else
                    Select Case Column.Type
                        Case ViewColumnType.Boolean
                            NewColumn = New DataGridViewCheckBoxColumn With {
                        .DataPropertyName = Column.Header,
                        .SortMode = DataGridViewColumnSortMode.Automatic
                    }
                        Case ViewColumnType.Image
                            NewColumn = New DataGridViewImageColumn
                        Case Else
                            NewColumn = New DataGridViewTextBoxColumn With {
                        .DataPropertyName = Column.Header
                    }

                            Select Case Column.Type
                                Case ViewColumnType.Decimal
                                    NewColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                                Case ViewColumnType.Integer
                                    NewColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                                    ' Pokud se jedná o zaokrouhlení míry v montáži, respektujte nastavení ve Skladu a odeberte desetinná místa
                                    If SelectedView.Id = "assembly_product" AndAlso Column.Header = "Quantity" AndAlso Not My.Application.DefinitionRepository.Setting.AssemblyQuantityDecimalEnabled Then
                                        NewColumn.DefaultCellStyle.Format = "F0"
                                    End If
                                Case ViewColumnType.Date
                                    NewColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                                    NewColumn.DefaultCellStyle.Format = "d.M.yyyy"
                                Case ViewColumnType.DateTime
                                    NewColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                                    NewColumn.DefaultCellStyle.Format = "d.M.yyyy H:mm:ss"
                            End Select

                            If SelectedView.Id = "sell" And Column.Header = "RemainingTime" Then
                                NewColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                            End If

                    End Select
                End If


                ' The sell Availability column cannot be sorted; every other column uses
                ' programmatic sorting, which Grid_ColumnHeaderMouseClick handles.
                If SelectedView.Id = "sell" And Column.Header = "Availability" Then
                    NewColumn.SortMode = DataGridViewColumnSortMode.NotSortable
                Else
                    NewColumn.SortMode = DataGridViewColumnSortMode.Programmatic
                End If

                ' Column.Name is set to the header next, so LoadSort can find the column with
                ' Columns(header).
                NewColumn.HeaderText = Column.Title
                NewColumn.Width = Column.ViewColumnUser.Width
                ' helper property
                NewColumn.Name = Column.Header

                GridControl.GridView.Columns.Add(NewColumn)
            Next
        End Sub

        ''' <summary>
        ''' Headers are hidden while rebinding and the source is cleared first, so the new table
        ''' binds from scratch.
        ''' </summary>
        Private Sub LoadData()
            GridControl.GridView.ColumnHeadersVisible = False

            GridControl.GridView.DataSource = Nothing
            ' Example: offset 2 with page size 20 skips 40 rows and takes the next 20; without a
            ' sort column the direction passed is False.
            GridControl.GridView.DataSource = DB.GetViewTable(SelectedView.Id, PageSize.Value, SelectedView.Offset * PageSize.Value, SelectedView.SortColumn?.Header, If(SelectedView.SortColumn IsNot Nothing, SelectedView.SortOrder, False), GetFilter())

            GridControl.GridView.ColumnHeadersVisible = True
        End Sub

        ''' <summary>
        ''' The saved first visible row is only restored when the page has that many rows; a shorter
        ''' page keeps the default scroll.
        ''' </summary>
        Private Sub LoadScroll()
            If GridControl.GridView.Rows.Count > SelectedView.FirstRow Then
                GridControl.GridView.FirstDisplayedScrollingRowIndex = SelectedView.FirstRow
            End If
        End Sub

        ''' <summary>
        ''' Selects the first cell of the saved row index, or leaves the selection unchanged when
        ''' the page has fewer rows.
        ''' </summary>
        Private Sub LoadSelection()
            If GridControl.GridView.Rows.Count > SelectedView.CurrentRow Then
                GridControl.GridView.CurrentCell = GridControl.GridView.Rows(SelectedView.CurrentRow).Cells(0)
            End If
        End Sub

        ''' <summary>
        ''' Shows only the arrow; the rows already arrive sorted from the query in LoadData.
        ''' </summary>
        Private Sub LoadSort()
            ' Reset sorteru
            For Each Column As DataGridViewColumn In GridControl.GridView.Columns
                Column.HeaderCell.SortGlyphDirection = SortOrder.None
            Next

            ' Nastavení sorteru
            If SelectedView.SortColumn IsNot Nothing Then
                Dim SortColumn As DataGridViewColumn = GridControl.GridView.Columns(SelectedView.SortColumn.Header)

                If SortColumn IsNot Nothing Then
                    SortColumn.HeaderCell.SortGlyphDirection = GetSortOrder()
                End If
            End If
        End Sub

        ''' <summary>
        ''' Converts the display index to Byte and the width to Int16; values outside those ranges
        ''' throw, and Save catches that.
        ''' </summary>
        Private Sub SaveColumns()
            For Each LocalColumn As DataGridViewColumn In GridControl.GridView.Columns
                Dim Column As ViewColumn = SelectedView.ViewColumn.Single(Function(x) x.Header = LocalColumn.DataPropertyName)
                Column.ViewColumnUser.Index = Convert.ToByte(LocalColumn.DisplayIndex)
                Column.ViewColumnUser.Width = Convert.ToInt16(LocalColumn.Width)
            Next
        End Sub

        ''' <summary>
        ''' Only recorded when the grid has a current row, which an empty page lacks.
        ''' </summary>
        Private Sub SaveScroll()
            If GridControl.GridView.CurrentRow IsNot Nothing Then
                SelectedView.FirstRow = GridControl.GridView.FirstDisplayedScrollingRowIndex
            End If
        End Sub

        Private Sub SaveSelection()
            If GridControl.GridView.CurrentRow IsNot Nothing Then
                SelectedView.CurrentRow = GridControl.GridView.CurrentCell.RowIndex
            End If
        End Sub

#End Region

#Region "QuickFilter"

        ''' <summary>
        ''' Applies a saved favorite's expression as the search constraint; an invalid expression
        ''' adds nothing.
        ''' </summary>
        Private Sub SetSearchFilter(ViewFilter As ViewFilter, ViewName As String)
            SearchConstraint = ResolveSearchConstraint(ViewFilter.Content, ViewName)

            If SearchConstraint IsNot Nothing Then
                AddConstraint(SearchConstraint)
            End If
        End Sub

        ''' <summary>
        ''' SelectedView.Filter holds a favorite id as text; empty text, non-numeric text or an id
        ''' not among the view's favorites all yield Nothing.
        ''' </summary>
        Private Function GetSelectedViewFilter() As ViewFilter
            Dim FilterID As Integer

            If Integer.TryParse(SelectedView.Filter, FilterID) Then
                Dim ViewFilter As ViewFilter = SelectedView.ViewFilter.SingleOrDefault(Function(x) x.Id = FilterID)
                If ViewFilter IsNot Nothing Then
                    Return ViewFilter
                End If
            End If

            Return Nothing
        End Function

#End Region

#Region "RefreshContext"

        ''' <summary>
        ''' Disposes the context, loads the view again into a new one, clears the cached definitions
        ''' and rebuilds columns and data.
        ''' </summary>
        Public Sub RefreshContext()
            DB.Dispose()
            DB = New RalvaroContext
            SelectedView = DB.View.Find(SelectedView.Id)

            My.Application.DefinitionRepository.Clear()

            Reload()
        End Sub

#End Region

#Region "EntityViewController"

        ''' <summary>
        ''' Example: "sell" builds a SellViewController on first use and returns the cached one
        ''' later, while an unmapped name returns Nothing.
        ''' </summary>
        Private Function ResolveEntityViewController(ViewName As String) As IEntityViewController
            If EntityViewControllerMapping.ContainsKey(ViewName) Then
                If Not EntityViewControllerCache.ContainsKey(ViewName) Then
                    EntityViewControllerCache(ViewName) = EntityViewControllerMapping(ViewName).Invoke(GridControl.GridView)
                End If

                Return EntityViewControllerCache(ViewName)
            End If

            Return Nothing
        End Function

        ''' <summary>
        ''' Lets the entity controller ask for a reload that keeps the selected record and scroll
        ''' position.
        ''' </summary>
        Private Sub EntityViewController_RefreshRequest(Sender As IEntityViewController) Handles EntityViewController.RefreshRequest
            Refresh()
        End Sub

#End Region

    End Class

End Namespace
