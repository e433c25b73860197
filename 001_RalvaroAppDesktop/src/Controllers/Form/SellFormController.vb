Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database
Imports WinFormToolkit

Namespace Controllers.Form
''' <summary>
''' Drives the order form: its delivery, payment and status choices, the workflow menu and the
''' item list. Item rows are mapped back to their SellItem through ItemViewModelMapper.
''' </summary>
Friend Class SellFormController
    Inherits PrimaryEntityFormController(Of Ralvaro.Platform.Database.Sell, SellViewModel)

    Private ReadOnly ItemFormController As SellItemFormController
    ''' <summary>
    ''' Links each item to its row view model: GetItemViewModel registers every row it builds, and
    ''' the handlers use the mapper to get from a row back to its SellItem.
    ''' </summary>
    Private ReadOnly ItemViewModelMapper As New ViewModelMapper(Of SellItem, ViewModels.Sell.ItemRowViewModel)
    ''' <summary>
    ''' These three keep one combo item per entity across reloads, so a selected value is the same
    ''' instance as the one in its list.
    ''' </summary>
    Private ReadOnly DeliveryTypeMapper As New ViewModelMapper(Of DeliveryType, ComboBoxItemViewModel)
    Private ReadOnly PaymentTypeMapper As New ViewModelMapper(Of PaymentType, ComboBoxItemViewModel)
    Private ReadOnly StatusMapper As New ViewModelMapper(Of SellStatus, ComboBoxItemViewModel)

    Protected Overrides Property FormLocation As Point
        Get
            Return My.Settings.frmOrderLocation
        End Get
        Set(value As Point)
            My.Settings.frmOrderLocation = value
        End Set
    End Property

    Protected Overrides Property FormSize As Size
        Get
            Return My.Settings.frmOrderSize
        End Get
        Set(value As Size)
            My.Settings.frmOrderSize = value
        End Set
    End Property

    Protected Overrides Property FormWindowState As FormWindowState
        Get
            Return My.Settings.frmOrderState
        End Get
        Set(value As FormWindowState)
            My.Settings.frmOrderState = value
        End Set
    End Property

    Sub New(DB As Ralvaro.Platform.Database.Context)
        MyBase.New(DB)
        ItemFormController = New SellItemFormController(DB)
    End Sub

    Protected Overrides Function CreateForm() As Forms.IForm(Of SellViewModel)
        ' Besides the view model, the form gets the context and the entity itself; NewEntry is
        ' True only while the order's Id is still 0.
        Dim Form = New SellForm With {
            .Database = DB,
            .DataSource = Model,
            .NewEntry = (Model.Id = 0)
        }
        AddHandler Form.StatusChangeRequest, AddressOf Form_StatusChangeRequest
        AddHandler Form.DeliveryTypeChanged, AddressOf Form_DeliveryTypeChanged
        AddHandler Form.PaymentTypeChanged, AddressOf Form_PaymentTypeChanged
        AddHandler Form.StatusChanged, AddressOf Form_StatusChanged
        AddHandler Form.EmailCreateRequest, AddressOf Form_EmailCreateRequest
        AddHandler Form.EmailDisplayRequest, AddressOf Form_EmailDisplayRequest
        AddHandler Form.ItemAddRequest, AddressOf Form_ItemAddRequest
        AddHandler Form.ItemAddAssemblyRequest, AddressOf Form_ItemAddAssemblyRequest
        AddHandler Form.ItemAddProductRequest, AddressOf Form_ItemAddProductRequest
        AddHandler Form.ItemAddPostageRequest, AddressOf Form_ItemAddPostageRequest
        AddHandler Form.ItemAddDiscountRequest, AddressOf Form_ItemAddDiscountRequest
        AddHandler Form.ItemEditRequest, AddressOf Form_ItemEditRequest
        AddHandler Form.ItemRemoveRequest, AddressOf Form_ItemRemoveRequest
        AddHandler Form.ItemImportRequest, AddressOf Form_ItemImportRequest
        ' Any change to the item list rebuilds the whole view model from the entity.
        AddHandler Form.ItemCollectionChanged, Sub(Sender) Reload(Sender)
        ' Up moves one place back in sequence order (-1), down one place forward (+1).
        AddHandler Form.ItemUpRequest, Sub(Sender, Row) MoveItem(Sender, Row, -1)
        AddHandler Form.ItemDownRequest, Sub(Sender, Row) MoveItem(Sender, Row, 1)
        AddHandler Form.ItemMoveToSellRequest, AddressOf Form_ItemMoveToSellRequest
        AddHandler Form.ItemCopyIntegrationAukroItemIdRequest, AddressOf Form_ItemCopyIntegrationAukroItemIdRequest
        AddHandler Form.ParcelAddRequest, AddressOf Form_ParcelAddRequest
        ' The barcode and parcel requests work on the entity directly and rebuild nothing.
        AddHandler Form.ParcelBarcodeRequest, Sub(Sender) Helpers.Form.ParcelHelper.AddBarcode(Model, "sell", DB)
        AddHandler Form.ParcelRequest, Sub(Sender) Call New Collection.Interim.Sell.ParcelCollectionFormController(DB).ShowDialog(Model)
        ' The Aukro payment button is enabled only when the selected row's item has at least one
        ' Aukro deal; with no row the null-conditional gives Nothing, which the outer If turns
        ' into False.
        AddHandler Form.ItemRowSelected, Sub(Row) Form.IntegrationAukroItemPaymentEnabled = If(If(Row Is Nothing, Nothing, ItemViewModelMapper.GetModel(Row))?.IntegrationAukroDealCollection.Any, False)
        AddHandler Form.IntegrationAukroItemPaymentButtonClicked, Sub(Row) Common.ShowRelatedForm("sell_item", "shop_aukro_deal", ItemViewModelMapper.GetModel(Row), DB)
        Return Form
    End Function

    Protected Overrides Function GetViewModel(Model As Ralvaro.Platform.Database.Sell) As SellViewModel
        ' Delivery types shown are the enabled ones plus the order's current one even if it is
        ' disabled, so an order keeping a disabled type still finds it in the list. Each query
        ' runs by ToList before Map, which works in memory on the loaded entities. Payment types
        ' and statuses are listed in full, ordered by Sequence.
        Dim ViewModel As New SellViewModel With {
            .DeliveryTypeCollection = DB.DeliveryType.Where(Function(x) x.Enabled Or x.Id = Model.DeliveryTypeId).OrderBy(Function(x) x.Sequence).ToList.Select(Function(x) Map(DeliveryTypeMapper, x, x.Name)).ToList,
            .PaymentTypeCollection = DB.PaymentType.OrderBy(Function(x) x.Sequence).ToList.Select(Function(x) Map(PaymentTypeMapper, x, x.Value)).ToList,
            .StatusCollection = DB.SellStatus.OrderBy(Function(x) x.Sequence).ToList.Select(Function(x) Map(StatusMapper, x, x.Value)).ToList,
            .ItemCollection = New System.ComponentModel.BindingList(Of ViewModels.Sell.ItemRowViewModel)(Model.ItemCollection.Select(AddressOf GetItemViewModel).ToList)
        }
        ' The current values go through the same Map, so each is the instance already in its list.
        If Model.DeliveryType IsNot Nothing Then ViewModel.DeliveryType = Map(DeliveryTypeMapper, Model.DeliveryType, Model.DeliveryType.Name)
        If Model.PaymentType IsNot Nothing Then ViewModel.PaymentType = Map(PaymentTypeMapper, Model.PaymentType, Model.PaymentType.Value)
        If Model.Status IsNot Nothing Then
            ViewModel.Status = Map(StatusMapper, Model.Status, Model.Status.Value)
            ' A status with workflow links is changed only along them; without links the combo box
            ' offers every status.
            If Model.Status.WorkflowSourceCollection.Any Or Model.Status.WorkflowDestinationCollection.Any Then
                ' Forward lists the statuses the current one links to, backward those linking to
                ' it.
                ViewModel.Workflow = New ViewModels.Sell.WorkflowViewModel With {
                    .Status = ViewModel.Status,
                    .ForwardCollection = GetWorkflowViewModel(Model.Status.WorkflowSourceCollection.Select(Function(x) x.DestinationStatus)),
                    .BackwardCollection = GetWorkflowViewModel(Model.Status.WorkflowDestinationCollection.Select(Function(x) x.SourceStatus))
                }
            End If
        End If
        Return ViewModel
    End Function

    ''' <summary>
    ''' An empty direction is Nothing, so the form's status menu gets no separator for it.
    ''' </summary>
    Private Function GetWorkflowViewModel(Statuses As IEnumerable(Of SellStatus)) As IEnumerable(Of ComboBoxItemViewModel)
        If Not Statuses.Any Then Return Nothing
        Return Statuses.OrderBy(Function(x) x.Sequence).Select(Function(x) Map(StatusMapper, x, x.Value)).ToList
    End Function

    ''' <summary>
    ''' The Value is used only the first time an entity is seen; later calls return the cached item,
    ''' so a renamed type keeps its old text for as long as this controller lives.
    ''' </summary>
    Private Shared Function Map(Of T As Class)(Mapper As ViewModelMapper(Of T, ComboBoxItemViewModel), Model As T, Value As String) As ComboBoxItemViewModel
        If Not Mapper.HasViewModel(Model) Then Mapper.SetViewModel(Model, New ComboBoxItemViewModel With {.Value = Value})
        Return Mapper.GetViewModel(Model)
    End Function

    ''' <summary>
    ''' Fields that come from the product stay unset for items without one. IntegrationAukroItemId
    ''' example: deals with ids 11 and 12 give "11, 12", and no deals give an empty string.
    ''' </summary>
    Private Function GetItemViewModel(Model As SellItem) As ViewModels.Sell.ItemRowViewModel
        Dim ViewModel = New ViewModels.Sell.ItemRowViewModel With {
            .Id = Model.Id,
            .IdOrder = Model.IdSell,
            .IdProduct = Model.IdProduct,
            .Title = Model.Title,
            .Price = Model.Price,
            .DisplayQuantity = Model.Quantity,
            .Date = Model.Date,
            .Sequence = Model.Sequence,
            .IntegrationAukroItemId = String.Join(", ", Model.IntegrationAukroDealCollection.Select(Function(x) x.IntegrationAukroItemId))
        }
        If Model.Product IsNot Nothing Then
            ViewModel.EAN = Model.Product.EAN
            ViewModel.SKU = Model.Product.SKU
            ViewModel.Place = Model.Product.Place
            ViewModel.Model = Model.Product.Code
            ViewModel.Availability = GetAvailability(Model.Product, Model.Quantity)
        End If
        ' Registering here is what lets the handlers below map a row back to its item.
        ItemViewModelMapper.SetViewModel(Model, ViewModel)
        Return ViewModel
    End Function

    ''' <summary>
    ''' The stock covers the quantity: "Skladem"; the stock with the ongoing buys covers it:
    ''' "Objednáno"; otherwise "Objednat" (the texts of the order grid's Availability column).
    ''' </summary>
    Friend Shared Function GetAvailability(Product As Product, Quantity As Integer) As String
        ' Example with a stock of 3 and 2 on ongoing buys: a quantity of 3 gives "Skladem", 5
        ' gives "Objednáno", 6 gives "Objednat".
        If Product.QuantityStock >= Quantity Then Return "Skladem"
        If Product.QuantityStock + Product.QuantityBuyOngoing >= Quantity Then Return "Objednáno"
        Return "Objednat"
    End Function

    Private Sub Reload(Sender As SellForm, Optional Item As SellItem = Nothing)
        Sender.ViewModel = GetViewModel(Model)
        ' The given item is selected again after the rebuild, provided it still has a row.
        If Item IsNot Nothing AndAlso ItemViewModelMapper.HasViewModel(Item) Then Sender.ViewModel.SelectedItem = ItemViewModelMapper.GetViewModel(Item)
    End Sub

#Region "Status, delivery, payment"

    Private Sub Form_StatusChangeRequest(Sender As SellForm, ViewModel As ComboBoxItemViewModel)
        ' Changes the status on the entity, then rebuilds; the workflow menu is loaded separately
        ' from the view model, and only when the new status has links.
        Model.ChangeStatus(StatusMapper.GetModel(ViewModel), DB)
        Reload(Sender)
        If Sender.ViewModel.Workflow IsNot Nothing Then Sender.LoadWorkflowViewModel(Sender.ViewModel.Workflow)
    End Sub

    Private Sub Form_StatusChanged(Sender As SellForm, ViewModel As ComboBoxItemViewModel)
        ' Only the user's own pick counts: the combo box also reports the items it is loaded with,
        ' and with a workflow it is hidden.
        If Sender.ViewModel.Workflow IsNot Nothing OrElse Not Sender.StatusComboBox.Focused Then Return
        Dim Status = StatusMapper.GetModel(ViewModel)
        ' Picking the current status again changes nothing.
        If Status IsNot Model.Status Then Model.ChangeStatus(Status, DB)
    End Sub

    Private Sub Form_DeliveryTypeChanged(Sender As SellForm, ViewModel As ComboBoxItemViewModel)
        ' Both the navigation and the key are set so they agree; the payment type below follows
        ' the same rule.
        Model.DeliveryType = DeliveryTypeMapper.GetModel(ViewModel)
        Model.DeliveryTypeId = Model.DeliveryType.Id
    End Sub

    Private Sub Form_PaymentTypeChanged(Sender As SellForm, ViewModel As ComboBoxItemViewModel)
        Model.PaymentType = PaymentTypeMapper.GetModel(ViewModel)
        Model.IdPayment = Model.PaymentType.Id
    End Sub

#End Region

#Region "Items"

    ''' <summary>
    ''' The item joins the order only when its dialog returns OK.
    ''' </summary>
    Private Sub AddItem(Sender As SellForm, Item As SellItem)
        ' The item is tied to the order and numbered before its dialog opens. On cancel it is
        ' removed from the collection, since setting Sell may already have put it there, and
        ' detached so the context does not insert it.
        Item.Sell = Model
        Common.AddSequenceNumber("sell", "sell_item", Model, Item)
        If ItemFormController.Show(Item, SellItemFormController.SourceType.Sell) = DialogResult.OK Then
            ' Contains keeps the item from being added twice.
            If Not Model.ItemCollection.Contains(Item) Then Model.ItemCollection.Add(Item)
            Reload(Sender, Item)
        Else
            Model.ItemCollection.Remove(Item)
            DB.Entry(Item).State = System.Data.Entity.EntityState.Detached
        End If
    End Sub

    Private Function CreateItem(Type As SellItemType, Title As String) As SellItem
        ' Create gives a new item that is not added to any set; it joins the order through its
        ' Sell and the collection.
        Dim Item As SellItem = DB.SellItem.Create
        Item.Type = Type
        Item.Title = Title
        Return Item
    End Function

    Private Sub Form_ItemAddRequest(Sender As SellForm)
        ' A plain trade item with an empty title, filled in its dialog.
        AddItem(Sender, CreateItem(SellItemType.Trade, String.Empty))
    End Sub

    Private Sub Form_ItemAddProductRequest(Sender As SellForm)
        Dim Product = New SelectForm("product", DB, Nothing).GetSelectedEntity(Of Product)
        ' Cancelling the pick adds nothing; the assembly request below behaves the same.
        If Product Is Nothing Then Return
        Dim Item As SellItem = DB.SellItem.Create
        Item.Load("product", Product, DB)
        AddItem(Sender, Item)
    End Sub

    Private Sub Form_ItemAddAssemblyRequest(Sender As SellForm)
        Dim Assembly = New SelectForm("assembly", DB, Nothing).GetSelectedEntity(Of Ralvaro.Platform.Database.Assembly)
        If Assembly Is Nothing Then Return
        Dim Item As SellItem = DB.SellItem.Create
        Item.Load("assembly", Assembly, DB)
        AddItem(Sender, Item)
    End Sub

    ''' <summary>
    ''' Postage is priced by the order's delivery type.
    ''' </summary>
    Private Sub Form_ItemAddPostageRequest(Sender As SellForm)
        Dim Item = CreateItem(SellItemType.Postage, "Poštovné")
        ' Priced once, at creation: changing the delivery type later does not reprice existing
        ' postage items, and without a delivery type the price stays at its default.
        If Model.DeliveryType IsNot Nothing Then Item.Price = Model.DeliveryType.Cost
        AddItem(Sender, Item)
    End Sub

    Private Sub Form_ItemAddDiscountRequest(Sender As SellForm)
        AddItem(Sender, CreateItem(SellItemType.Discount, "Sleva"))
    End Sub

    Private Sub Form_ItemEditRequest(Sender As SellForm, ViewModel As ViewModels.Sell.ItemRowViewModel)
        Dim Item = ItemViewModelMapper.GetModel(ViewModel)
        ' Only OK rebuilds the view.
        If ItemFormController.Show(Item, SellItemFormController.SourceType.Sell) = DialogResult.OK Then Reload(Sender, Item)
    End Sub

    Private Sub Form_ItemRemoveRequest(Sender As SellForm, ViewModel As ViewModels.Sell.ItemRowViewModel)
        ' The item is removed through the shared helper, then SetSequenceNumbers runs over the
        ' remaining items before the rebuild.
        Common.RemoveRelatedEntity("sell", "sell_item", Model, ItemViewModelMapper.GetModel(ViewModel), DB)
        Common.SetSequenceNumbers("sell", "sell_item", Model)
        Reload(Sender)
    End Sub

    ''' <summary>
    ''' Swaps the item's sequence number with its neighbour's; the first item cannot go up nor the
    ''' last one down.
    ''' </summary>
    Private Sub MoveItem(Sender As SellForm, ViewModel As ViewModels.Sell.ItemRowViewModel, Direction As Integer)
        Dim Item = ItemViewModelMapper.GetModel(ViewModel)
        ' Works on sequence order, not collection order. Example: with sequences 10, 20, 30,
        ' moving the middle item up turns its index 1 into 0, so it takes 10 and the first item
        ' takes 20.
        Dim Ordered = Model.ItemCollection.OrderBy(Function(x) x.Sequence).ToList
        Dim Index = Ordered.IndexOf(Item) + Direction
        If Index < 0 OrElse Index >= Ordered.Count Then Return
        Dim Sequence = Item.Sequence
        Item.Sequence = Ordered(Index).Sequence
        Ordered(Index).Sequence = Sequence
        Reload(Sender, Item)
    End Sub

    ''' <summary>
    ''' Imports items from the first sheet of an Excel file whose first row names the columns
    ''' title, quantity and price (code optional, matched to a product's code).
    ''' </summary>
    Private Sub Form_ItemImportRequest(Sender As SellForm)
        Dim FilePath As String = Helper.OpenFile(New FileDialogQuery With {.Directory = My.Settings.FileDialogPath, .Type = FileType.XLSX})
        ' Cancel gives Nothing or an empty path; VB's = Nothing is True for both.
        If FilePath = Nothing Then Return
        ' The chosen folder becomes the dialog's next start folder.
        My.Settings.FileDialogPath = New System.IO.FileInfo(FilePath).DirectoryName
        Dim Rows As List(Of Dictionary(Of String, String))
        Try
            Using Workbook As New ClosedXML.Excel.XLWorkbook(FilePath)
                Dim Used = Workbook.Worksheet(1).RangeUsed()
                ' Header names are trimmed and lowercased, so "Title " and "TITLE" both match
                ' "title"; the cells of each row are then read by the header's position.
                Dim Header = Used.FirstRow().Cells().Select(Function(x) x.GetString().Trim().ToLower()).ToList()
                ' Duplicate header names, or several empty ones, make ToDictionary throw, which
                ' lands in the Catch below just as an unreadable file does.
                Rows = Used.RowsUsed().Skip(1).Select(Function(Row) Header.Select(Function(Name, i) New KeyValuePair(Of String, String)(Name, Row.Cell(i + 1).GetString())).ToDictionary(Function(x) x.Key, Function(x) x.Value)).ToList()
            End Using
        Catch ex As Exception
            ' Any failure shows the error and imports nothing.
            MessageBox.Show("Nelze otevřít vstupní soubor.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        ' Rows without a title column or with an empty title are skipped.
        For Each Row In Rows.Where(Function(x) x.ContainsKey("title") AndAlso x("title") <> String.Empty)
            Dim Item = CreateItem(SellItemType.Trade, Row("title"))
            Dim Code = If(Row.ContainsKey("code"), Row("code"), String.Empty)
            ' Matched on the exact Code, taking the first hit; with no match the row becomes a
            ' plain trade item.
            Dim Product = If(Code <> String.Empty, DB.Product.FirstOrDefault(Function(x) x.Code = Code), Nothing)
            If Product IsNot Nothing Then Item.Load("product", Product, DB)
            ' A value that does not parse sets the quantity or price to 0, because TryParse sets
            ' its result to 0 on failure and VB writes that back; numbers parse in the current
            ' culture.
            If Row.ContainsKey("quantity") Then Short.TryParse(Row("quantity"), Item.QuantityWithoutUnit)
            If Row.ContainsKey("price") Then Decimal.TryParse(Row("price"), Item.Price)
            Item.Sell = Model
            Common.AddSequenceNumber("sell", "sell_item", Model, Item)
            ' Imported items get no dialog, and a single rebuild follows them all.
            If Not Model.ItemCollection.Contains(Item) Then Model.ItemCollection.Add(Item)
        Next
        Reload(Sender)
    End Sub

    ''' <summary>
    ''' The items move into a new order with this order's customer and addresses; cancelling the new
    ''' order's form puts them back.
    ''' </summary>
    Private Sub Form_ItemMoveToSellRequest(Sender As SellForm, ViewModelCollection As IEnumerable(Of ViewModels.Sell.ItemRowViewModel))
        ' Items are resolved before any move, while their rows are still mapped.
        Dim Items = ViewModelCollection.Select(Function(x) ItemViewModelMapper.GetModel(x)).ToList
        Dim NewSell = New Ralvaro.Platform.Database.Factories.SellFactory().Create(Model, DB, False)
        For Each Item In Items
            Model.ItemCollection.Remove(Item)
            Item.Sell = NewSell
            NewSell.ItemCollection.Add(Item)
        Next
        ' Only OK adds the new order to the context. On cancel the items return to the end of this
        ' order's collection with their Sequence values unchanged.
        If New SellFormController(DB).ShowDialog(NewSell) = DialogResult.OK Then
            DB.Sell.Add(NewSell)
        Else
            For Each Item In Items
                NewSell.ItemCollection.Remove(Item)
                Item.Sell = Model
                Model.ItemCollection.Add(Item)
            Next
        End If
        Reload(Sender)
    End Sub

    Private Sub Form_ItemCopyIntegrationAukroItemIdRequest(Sender As SellForm, ViewModel As ViewModels.Sell.ItemRowViewModel)
        ' Empty ids are skipped because Clipboard.SetText throws on an empty string.
        If Not String.IsNullOrEmpty(ViewModel.IntegrationAukroItemId) Then Clipboard.SetText(ViewModel.IntegrationAukroItemId)
    End Sub

#End Region

#Region "Mail, parcels"

    Private Sub Form_EmailCreateRequest(Sender As SellForm)
        ' Cancelling the template pick sends nothing. Otherwise the order goes to the handler as a
        ' one-element array, and the handler is disposed after Execute.
        Dim Template = New frmSelectListSpecification(New Forms.Select.TemplateEmailSpecification(DB)).GetSelectedEntity(Of TemplateEmail)
        If Template Is Nothing Then Return
        Using Handler As New Platform.Messaging.SellMailHandler(DB)
            Handler.Execute(New Model.IExportable() {Model}, Template)
        End Using
    End Sub

    Private Sub Form_EmailDisplayRequest(Sender As SellForm)
        Call New Collection.Interim.Sell.MailCollectionFormController(DB).ShowDialog(Model)
    End Sub

    Private Sub Form_ParcelAddRequest(Sender As SellForm)
        ' The new parcel is created against this order's parcel collection.
        Call New Controllers.Collection.Entity.Sell.ParcelCreateHandler(DB).Create(Model.ParcelCollection, Model)
    End Sub

#End Region

End Class
End Namespace
