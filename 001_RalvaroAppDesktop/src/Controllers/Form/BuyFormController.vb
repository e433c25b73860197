Imports System.ComponentModel
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database
Imports GenericParsing
Imports System.Data.Entity
Imports WinFormToolkit

Namespace Controllers.Form
Friend Class BuyFormController
    Inherits PrimaryEntityFormController(Of Ralvaro.Platform.Database.Buy, BuyViewModel)

    Private ReadOnly ItemFormController As BuyItemFormController
    Private ReadOnly ItemViewModelMapper As ViewModelMapper(Of Ralvaro.Platform.Database.BuyItem, ViewModels.Buy.ItemRowViewModel)

    ''' <summary>
    ''' The window position is kept in application settings, so the buy form reopens where it was
    ''' last left. Size and window state below follow the same pattern.
    ''' </summary>
    Protected Overrides Property FormLocation As Point
        Get
            Return My.Settings.frmBuyLocation
        End Get
        Set(value As Point)
            My.Settings.frmBuyLocation = value
        End Set
    End Property

    Protected Overrides Property FormSize As Size
        Get
            Return My.Settings.frmBuySize
        End Get
        Set(value As Size)
            My.Settings.frmBuySize = value
        End Set
    End Property

    Protected Overrides Property FormWindowState As System.Windows.Forms.FormWindowState
        Get
            Return My.Settings.frmBuyState
        End Get
        Set(value As System.Windows.Forms.FormWindowState)
            My.Settings.frmBuyState = value
        End Set
    End Property

    ''' <summary>
    ''' The item dialog controller and the mapper are created once per buy controller. The same
    ''' mapper instance is used both to build item rows and to resolve a row back to its entity.
    ''' </summary>
    Sub New(DB As Ralvaro.Platform.Database.Context)
        MyBase.New(DB)

        ItemFormController = New BuyItemFormController(DB)
        ItemViewModelMapper = New ViewModelMapper(Of Ralvaro.Platform.Database.BuyItem, ViewModels.Buy.ItemRowViewModel)
    End Sub

    Protected Overrides Function CreateForm() As Forms.IForm(Of ViewModels.BuyViewModel)
        ' NewEntry is true only while the buy has no database Id yet (Id = 0), meaning it has not
        ' been saved.
        Dim Form = New BuyForm With
            {
                .Database = DB,
                .DataSource = Model,
                .NewEntry = (Model.Id = 0)
            }

        ' Each item action on the form is only a request event. This controller edits
        ' Model.ItemCollection and then pushes a rebuilt view model back to the form.
        AddHandler Form.ItemAddRequest, AddressOf Form_ItemAddRequest
        AddHandler Form.ItemAddProductRequest, AddressOf Form_ItemAddProductRequest
        AddHandler Form.ItemEditRequest, AddressOf Form_ItemEditRequest
        AddHandler Form.ItemRemoveRequest, AddressOf Form_ItemRemoveRequest
        AddHandler Form.ItemImportRequest, AddressOf Form_ItemImportRequest
        Return Form
    End Function

    ''' <summary>
    ''' The whole item list is rebuilt from Model.ItemCollection on every call. For that reason,
    ''' every item handler calls this after changing the collection instead of patching rows one by
    ''' one.
    ''' </summary>
    Protected Overrides Function GetViewModel(Model As Ralvaro.Platform.Database.Buy) As ViewModels.BuyViewModel
        Dim ViewModel = New BuyViewModel With
            {
                .ItemCollection = GetItemCollectionViewModel(Model)
            }
        Return ViewModel
    End Function

    ''' <summary>
    ''' Product-derived columns (EAN, place, stock quantities, SKU) stay unset when the item has no
    ''' linked product, so rows for unpaired items show only the item's own fields.
    ''' </summary>
    Private Function GetItemViewModel(Model As Ralvaro.Platform.Database.BuyItem) As ViewModels.Buy.ItemRowViewModel
        Dim ViewModel = New ViewModels.Buy.ItemRowViewModel With
            {
            .Id = Model.Id,
            .Title = Model.Title,
            .Price = Model.Price,
            .Code = Model.Code,
            .DisplayQuantity = Model.Quantity,
            .Date = Model.Date,
            .Sequence = Model.Sequence
        }

        If Model.Product IsNot Nothing Then
            ViewModel.EAN = Model.Product.EAN
            ViewModel.Place = Model.Product.Place
            ViewModel.ProductModel = Model.Product.Code
            ViewModel.ProductQuantityBuyOngoing = Model.Product.QuantityBuyOngoing
            ViewModel.ProductQUantityStock = Model.Product.QuantityStock
            ViewModel.SKU = Model.Product.SKU
        End If

        ' ParameterString is copied only when a "buy_item" view column with that header has user
        ' settings attached. This database query runs once for every item row being built.
        If DB.ViewColumn.Any(Function(x) x.IdView = "buy_item" And x.Header = "ParameterString" And x.ViewColumnUser IsNot Nothing) Then
            ViewModel.ParameterString = Model.ParameterString
        End If


        ' Registering the entity/row pair here is what lets the edit and remove handlers get the
        ' entity back from a selected row through GetModel, and lets the add handlers find the new
        ' row through GetViewModel.
        ItemViewModelMapper.SetViewModel(Model, ViewModel)
        Return ViewModel
    End Function

    Private Function GetItemCollectionViewModel(Model As Ralvaro.Platform.Database.Buy) As System.ComponentModel.BindingList(Of ViewModels.Buy.ItemRowViewModel)
        Dim ItemCollection = New System.ComponentModel.BindingList(Of ViewModels.Buy.ItemRowViewModel)

        For Each Item In Model.ItemCollection
            ItemCollection.Add(GetItemViewModel(Item))
        Next

        Return ItemCollection
    End Function

    ''' <summary>
    ''' The item is numbered before the dialog opens. It joins Model.ItemCollection only when the
    ''' dialog returns OK, so a cancelled dialog leaves the buy unchanged.
    ''' </summary>
    Private Sub Form_ItemAddRequest(Sender As BuyForm)
        'Musím vytvořit nový záznam pro formulář a nemohu rovnou použít ještě tady nepřidaný záznam dle FK z ID, protože doposud nemá pole ID vyplněné!
        Dim Item As Ralvaro.Platform.Database.BuyItem = DB.BuyItem.Create
        Item.Load("buy", Model, DB)


        Common.AddSequenceNumber("buy", "buy_item", Model, Item)

        Select Case ItemFormController.Show(Item, BuyItemFormController.SourceType.Buy)
            Case DialogResult.OK
                'Přidám prvek do kolekce aktuálního dokladu
                Model.ItemCollection.Add(Item)
                ' The rebuild must come first, because the new item has no row paired in the
                ' mapper until GetViewModel runs for it.
                Sender.ViewModel = GetViewModel(Model)
                Sender.ViewModel.SelectedItem = ItemViewModelMapper.GetViewModel(Item)
        End Select
    End Sub

    ''' <summary>
    ''' Same flow as the plain add, except the new item is filled from a product picked in the
    ''' selection form. Closing that form without a choice gives Nothing, and nothing is created.
    ''' </summary>
    Private Sub Form_ItemAddProductRequest(Sender As BuyForm)
        Dim SelectForm = New SelectForm("product", DB, Nothing)
        Dim Product As Ralvaro.Model.ProductBase = SelectForm.GetSelectedEntity(Of Ralvaro.Model.ProductBase)
        If Product IsNot Nothing Then
            Dim Item As Ralvaro.Platform.Database.BuyItem = DB.BuyItem.Create
            Item.Load("product", Product, DB)


            Common.AddSequenceNumber("buy", "buy_item", Model, Item)

            Select Case ItemFormController.Show(Item, BuyItemFormController.SourceType.Buy)
                Case DialogResult.OK
                    'Přidám prvek do kolekce aktuálního dokladu
                    Model.ItemCollection.Add(Item)
                    Sender.ViewModel = GetViewModel(Model)
                    Sender.ViewModel.SelectedItem = ItemViewModelMapper.GetViewModel(Item)
            End Select

        End If
    End Sub

    ''' <summary>
    ''' The dialog edits the existing entity in place. The view is rebuilt only on OK, and the
    ''' edited item is selected again.
    ''' </summary>
    Private Sub Form_ItemEditRequest(Sender As BuyForm, ViewModel As ViewModels.Buy.ItemRowViewModel)
        Dim Item As Ralvaro.Platform.Database.BuyItem = ItemViewModelMapper.GetModel(ViewModel)

        Select Case ItemFormController.Show(Item, BuyItemFormController.SourceType.Buy)
            Case DialogResult.OK
                Sender.ViewModel = GetViewModel(Model)
                Sender.ViewModel.SelectedItem = ItemViewModelMapper.GetViewModel(Item)
        End Select
    End Sub

    ''' <summary>
    ''' The item is removed straight away, with no confirmation. Afterwards the list is rebuilt, so
    ''' the removed row disappears.
    ''' </summary>
    Private Sub Form_ItemRemoveRequest(Sender As BuyForm, ViewModel As ViewModels.Buy.ItemRowViewModel)
        Dim Item As Ralvaro.Platform.Database.BuyItem = ItemViewModelMapper.GetModel(ViewModel)

        Common.RemoveRelatedEntity("buy", "buy_item", Model, Item, DB)

        Sender.ViewModel = GetViewModel(Model)
    End Sub

    ''' <summary>
    ''' Imports buy items from a semicolon-separated CSV file with a header row. Rows are matched to
    ''' products, the user reviews the pairing, and the accepted items are added and renumbered.
    ''' </summary>
    Private Sub Form_ItemImportRequest(Sender As BuyForm)
        Dim FilePath As String = Helper.OpenFile(New FileDialogQuery With {.Directory = My.Settings.FileDialogPath, .Type = FileType.Csv})
        Dim DT As DataTable

        ' In Visual Basic a Nothing string compares equal to "", so only a non-empty path goes on.
        ' The chosen folder is remembered for the next dialog.
        If FilePath <> Nothing Then
            My.Settings.FileDialogPath = New System.IO.FileInfo(FilePath).DirectoryName

            Using Parser As New GenericParserAdapter(FilePath)
                Parser.ColumnDelimiter = ";"
                Parser.FirstRowHasHeader = True

                Try
                    ' Any failure while parsing ends the import before anything is added to the
                    ' buy.
                    DT = Parser.GetDataTable
                Catch ex As Exception
                    MessageBox.Show("Nelze otevřít vstupní soubor.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                For Each Column As DataColumn In DT.Columns
                    Column.Caption = Column.Caption.ToLower
                Next

                ' At least one of the "code" and "title" columns is required. Quantity and price
                ' are optional.
                If (Not DT.Columns.Contains("code")) And (Not DT.Columns.Contains("title")) Then
                    MessageBox.Show("Soubor neobsahuje žádný ze sloupců CODE nebo TITLE. Import není možný.", "Chybný vstupní soubor", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                Else
                    Dim BuyItems As BindingList(Of Ralvaro.Platform.Database.BuyItem) = New BindingList(Of Ralvaro.Platform.Database.BuyItem)

                    For Each Row As DataRow In DT.Rows
                        Dim BuyItem As Ralvaro.Platform.Database.BuyItem = DB.BuyItem.Create

                        If DT.Columns.Contains("code") Then BuyItem.Code = Row.Item("code").ToString
                        If DT.Columns.Contains("title") Then BuyItem.Title = Row.Item("title").ToString

                        ' TryParse writes back through the property. If the text cannot be parsed,
                        ' QuantityWithoutUnit or Price is set to 0. Parsing uses the current
                        ' culture, so "12,50" versus "12.50" depends on the system locale.
                        If DT.Columns.Contains("quantity") Then Integer.TryParse(Row.Item("quantity").ToString, BuyItem.QuantityWithoutUnit)
                        If DT.Columns.Contains("price") Then Decimal.TryParse(Row.Item("price").ToString, BuyItem.Price)

                        ' Rows where both code and title are empty are skipped.
                        If BuyItem.Title <> "" Or BuyItem.Code <> "" Then

                            If BuyItem.Code <> "" Then
                                ' Product matching by code looks at earlier buy items with the
                                ' same code that already have a product, and takes the first one
                                ' found.
                                Dim Item = (From IB In DB.BuyItem Where IB.Code = BuyItem.Code And IB.Product IsNot Nothing).FirstOrDefault

                                If Item IsNot Nothing Then
                                    BuyItem.Product = Item.Product
                                End If
                            End If

                            ' If the code gave no match, an exact Czech product title is tried
                            ' next. Example: a row with code "A1" and no title, where no earlier
                            ' item has code "A1", stays unpaired and gets the title "A1" below.
                            If (BuyItem.Product Is Nothing) And BuyItem.Title <> "" Then
                                Dim Product = (From I In DB.Product Where I.ProductTitleCollection.Any(Function(x) x.IdLanguage = LanguageType.Czech And x.Title = BuyItem.Title)).FirstOrDefault

                                If Product IsNot Nothing Then
                                    BuyItem.Product = Product
                                End If
                            End If

                            If BuyItem.Title = "" Then
                                If BuyItem.Product IsNot Nothing Then
                                    BuyItem.Title = BuyItem.Product.GetTitle
                                Else
                                    BuyItem.Title = BuyItem.Code
                                End If
                            End If

                            BuyItem.Date = DateTime.Now


                            BuyItems.Add(BuyItem)
                        End If
                    Next

                    ' The pairing form receives the same BindingList, so any product choices made
                    ' there are already on the items when OK is pressed.
                    Using Form As Forms.Buy.ItemPairForm = New Forms.Buy.ItemPairForm(BuyItems, DB)

                    If Form.ShowDialog() = DialogResult.OK Then
                        For Each I In BuyItems
                            If I.Product IsNot Nothing Then
                                ' Once a product is linked, its title replaces the title taken
                                ' from the CSV.
                                I.Title = I.Product.GetTitle
                            End If

                            Me.Model.ItemCollection.Add(I)
                        Next
                    End If
                    End Using


                    ' Renumbering covers the whole collection. It also runs when the pairing form
                    ' is cancelled, even though no items were added in that case.
                    Common.SetSequenceNumbers("buy", "buy_item", Model)

                    Sender.ViewModel = GetViewModel(Model)
                End If
            End Using
        End If
    End Sub
End Class
End Namespace
