' Connects a product DataGridView to toolbar commands (create, copy, edit, remove, export, merge,
' print, summary, and creating or showing buys and sells), and to a clickable action marker in the
' Id column. The constructor builds one PrimaryKeyResolver, which the modify and remove handlers
' share, and a PrimaryKeySelector that moves the grid selection to a given key after an entity is
' created or changed. Most handlers open their own RalvaroContext and load the selected products
' through AdvancedGridViewHelper. They show a dialog, and the dialog handlers call SaveChanges
' only when it returns OK. Changes are reported through RefreshRequest so that the owner can
' reload the grid before a row is reselected.
Imports Ralvaro.App.Desktop.Platform.Automation
Imports Ralvaro.App.Desktop.Platform.Drawing
Imports Ralvaro.App.Desktop.Controls.ToolBars
Imports Ralvaro.App.Desktop.Controllers.DataGridView.PrimaryKey
Imports Ralvaro.App.Desktop.Controllers.Form
Imports Ralvaro.App.Desktop.Controllers.Entity
Imports Ralvaro.App.Desktop.Controls.Views
Imports Ralvaro.App.Desktop.Helpers
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database
Imports Ralvaro.Platform.Database.Factories
Imports Ralvaro.Platform.Models
Imports Ralvaro.Platform.Text

Namespace Controllers.View
''' <summary>
''' Implements IEntityViewController, whose GetToolBar, HandleLoadedEvent, HandleSelectRequest and
''' RefreshRequest form the surface the rest of the program uses. Everything else is reached through
''' grid and toolbar events.
''' </summary>
Friend Class ProductViewController
    Implements IEntityViewController

#Region "Fields"

    ''' <summary>
    ''' Every toolbar action reads its selected products from this grid. Its cursor and mouse clicks
    ''' are also driven by the handlers wired in the constructor.
    ''' </summary>
    Private ReadOnly Grid As Windows.Forms.DataGridView

    ''' <summary>
    ''' Create, modify and remove are delegated to these handlers, which raise their own refresh and
    ''' select events. The rest of the commands are implemented directly in this class.
    ''' </summary>
    Private ReadOnly CreateController As ProductCreateController
    Private ReadOnly ModifyController As ProductModifyHandler
    Private ReadOnly RemoveController As EntityRemoveHandler(Of Product)
    ''' <summary>
    ''' Shared by every path that needs a specific row highlighted after the data is reloaded:
    ''' create, copy, modify and merge.
    ''' </summary>
    Private ReadOnly PrimaryKeySelector As PrimaryKeySelector

    ''' <summary>
    ''' A single factory instance is reused for every copy. It receives the context each time, so
    ''' the clone belongs to that click's context.
    ''' </summary>
    Private ReadOnly ProductFactory As New ProductFactory

#End Region


#Region "Initialize"

    Public Sub New(Grid As Windows.Forms.DataGridView)
        Me.Grid = Grid

        ' One resolver serves both the modify and the remove handler, so both read the target key
        ' from the same grid.
        Dim KeyResolver As New PrimaryKeyResolver(Grid)

        PrimaryKeySelector = New DataGridView.PrimaryKey.PrimaryKeySelector(Grid)

        CreateController = New ProductCreateController
        ModifyController = New ProductModifyHandler(KeyResolver)
        RemoveController = New EntityRemoveHandler(Of Product)(KeyResolver)

        'Connect controls events to handlers
        AddHandler Grid.CellMouseClick, AddressOf Grid_CellMouseClick
        ' Only changes the cursor. Clicks are handled separately in Grid_CellMouseClick.
        AddHandler Grid.CellMouseMove, AddressOf Grid_CellMouseMove
        AddHandler Grid.SelectionChanged, AddressOf Grid_SelectionChanged

        'Connect controllers' events to handlers
        AddHandler CreateController.RefreshRequest, Sub() RaiseEvent RefreshRequest(Me)
        ' The controller reports a key, and this line sends it straight to the selector so that
        ' the new product is highlighted.
        AddHandler CreateController.SelectRequest, AddressOf PrimaryKeySelector.SelectPrimaryKey

        AddHandler ModifyController.RefreshRequest, Sub() RaiseEvent RefreshRequest(Me)
        ' After a modification, the edited product's key is reselected the same way as after a
        ' create.
        AddHandler ModifyController.SelectRequest, AddressOf PrimaryKeySelector.SelectPrimaryKey

        ' Removal only asks for a refresh. No row is reselected afterwards.
        AddHandler RemoveController.RefreshRequest, Sub() RaiseEvent RefreshRequest(Me)
    End Sub

#End Region


#Region "Events"

    ''' <summary>
    ''' Every raise passes Me, so a listener can tell which view controller asked for the reload.
    ''' </summary>
    Public Event RefreshRequest As IEntityViewController.RefreshRequestEventHandler Implements IEntityViewController.RefreshRequest

#End Region


#Region "Public"

    ''' <summary>
    ''' Each call builds a new ProductToolBar and subscribes this controller to all of its buttons.
    ''' Two calls therefore produce two independent toolbars, both acting on the same grid.
    ''' </summary>
    Public Function GetToolBar() As ToolStrip Implements IEntityViewController.GetToolBar
        Dim ToolBar As New ProductToolBar

        'Add general handlers
        AddHandler ToolBar.CreateButtonClicked, AddressOf ToolBar_CreateButtonClicked
        AddHandler ToolBar.CopyButtonClicked, AddressOf ToolBar_CopyButtonClicked
        AddHandler ToolBar.EditButtonClicked, AddressOf ToolBar_EditButtonClicked
        AddHandler ToolBar.RemoveButtonClicked, AddressOf ToolBar_RemoveButtonClicked
        AddHandler ToolBar.ExportButtonClicked, AddressOf ToolBar_ExportButtonClicked
        AddHandler ToolBar.MergeButtonClicked, AddressOf ToolBar_MergeButtonClicked
        AddHandler ToolBar.PrintButtonClicked, AddressOf ToolBar_PrintButtonClicked
        AddHandler ToolBar.SummaryButtonClicked, AddressOf ToolBar_SummaryButtonClicked

        'Add product handlers
        AddHandler ToolBar.BuyCreateButtonClicked, AddressOf ToolBar_BuyCreateButtonClicked
        ' These product-specific buttons open buy and sell collections for the selected products.
        AddHandler ToolBar.BuyDisplayButtonClicked, AddressOf ToolBar_BuyDisplayButtonClicked
        AddHandler ToolBar.SellCreateButtonClicked, AddressOf ToolBar_SellCreateButtonClicked
        AddHandler ToolBar.SellDisplayButtonClicked, AddressOf ToolBar_SellDisplayButtonClicked

        Return ToolBar
    End Function

    ''' <summary>
    ''' Products need no extra work once the view has loaded, so this is left empty.
    ''' </summary>
    Public Sub HandleLoadedEvent() Implements IEntityViewController.HandleLoadedEvent

    End Sub

    ''' <summary>
    ''' A select request, such as activating a row, is treated exactly like pressing Edit.
    ''' </summary>
    Public Sub HandleSelectRequest(e As EventArgs) Implements IEntityViewController.HandleSelectRequest
        ToolBar_EditButtonClicked(e)
    End Sub

#End Region


#Region "Private"

    ''' <summary>
    ''' The hand cursor appears over exactly the same spot that Grid_CellMouseClick reacts to,
    ''' because both use IsActionFlagSelected.
    ''' </summary>
    Private Sub Grid_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs)
        If IsActionFlagSelected(e) Then
            Grid.Cursor = Cursors.Hand
        Else
            Grid.Cursor = Cursors.Arrow
        End If
    End Sub

    Private Sub Grid_SelectionChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Returns True only when all of these hold: the pointer is inside a real cell (negative
    ''' indices are header cells), within the first 16 pixels of the Id column, on a row whose
    ''' ActionCount is present, not DBNull and above zero. Example: ActionCount 2 at X=10 returns
    ''' True, while X=20 or a DBNull count returns False.
    ''' </summary>
    Private Function IsActionFlagSelected(e As DataGridViewCellMouseEventArgs) As Boolean
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 AndAlso
            e.Location.X < 16 AndAlso Grid.Columns(e.ColumnIndex).Name = "Id" Then

            ' Assumes rows are bound to DataRowView items. The view is needed to check the table's
            ' schema before reading the value.
            Dim DataView = CType(Grid.Rows(e.RowIndex).DataBoundItem, DataRowView).DataView

            ' The column is checked first because the Row indexer throws for an unknown column
            ' name. After that, DBNull is excluded before conversion.
            If DataView.Table.Columns("ActionCount") IsNot Nothing _
                AndAlso Not IsDBNull(CType(Grid.Rows(e.RowIndex).DataBoundItem, DataRowView).Row("ActionCount")) Then
                ' Convert.ToInt32 accepts whatever numeric type the source column uses.
                Return Convert.ToInt32(CType(Grid.Rows(e.RowIndex).DataBoundItem, DataRowView).Row("ActionCount")) > 0
            End If
        End If

        Return False
    End Function

#End Region


#Region "Add handlers"

#Region "General"

    Private Sub ToolBar_CreateButtonClicked(e As EventArgs)
        CreateController.Create()
    End Sub

    ''' <summary>
    ''' Copies a single selected product. The clone is added to the context before the form opens,
    ''' so the form edits a tracked entity. On Cancel the context is disposed without SaveChanges,
    ''' which discards the clone.
    ''' </summary>
    Private Sub ToolBar_CopyButtonClicked(e As EventArgs)
        Using DB As New RalvaroContext

            ' Nothing means there is no product to copy, and the whole action is skipped.
            Dim Entity = AdvancedGridViewHelper.GetSelectedEntity(Of Product)("product", DB, Grid)

            If Entity IsNot Nothing Then
                Using Controller As New ProductFormController(DB)

                    Dim ClonedEntity = ProductFactory.Create(Entity, DB)
                    DB.Product.Add(ClonedEntity)

                    ' Nothing is written unless the user confirms the form.
                    If Controller.ShowDialog(ClonedEntity) = Windows.Forms.DialogResult.OK Then
                        DB.SaveChanges()

                        RaiseEvent RefreshRequest(Me)
                        ' The selection is set after the refresh, so the key has to exist in the
                        ' reloaded rows. The Id used here is read after SaveChanges has stored the
                        ' clone.
                        PrimaryKeySelector.SelectPrimaryKey(ClonedEntity.Id)
                    End If
                End Using
            End If
        End Using
    End Sub

    Private Sub ToolBar_EditButtonClicked(e As EventArgs)
        ModifyController.Execute()
    End Sub

    Private Sub ToolBar_RemoveButtonClicked(e As EventArgs)
        RemoveController.Execute()
    End Sub

    ''' <summary>
    ''' The export has two paths. CSV templates go through ComposeCsvContent and Common.SaveToCsv.
    ''' Any other template is rendered by TextComposer and written as XML through a save dialog.
    ''' </summary>
    Private Sub ToolBar_ExportButtonClicked(e As EventArgs)
        'Get template
        Using DB As New RalvaroContext

            Dim TemplateList As New List(Of Template)
            ' XML templates must have the "product" scope or no scope at all, and they must also
            ' be of the XML type. The parentheses keep the type condition applied to both scope
            ' cases. CSV templates are filtered by scope only.
            TemplateList.AddRange(DB.Template.Where(Function(x) (x.Scope = "product" Or x.Scope Is Nothing) And x.Type = TemplateType.XML).ToList)
            TemplateList.AddRange(DB.TemplateCsv.Where(Function(x) x.Scope = "product" Or x.Scope Is Nothing).ToList)

            'Get selected template
            Dim SelectedTemplate As Template = New frmSelectList("Výběr šablony pro export", "Title", TemplateList).GetSelectedEntity

            ' If no template is chosen, nothing is loaded or written.
            If SelectedTemplate IsNot Nothing Then
                'Get products
                Dim Entities As List(Of IExportable) = AdvancedGridViewHelper.GetSelectedEntities(Of IExportable)("product", DB, Grid)

                ' The export stops when the helper returns no selected entities.
                If Entities IsNot Nothing Then
                    'Export by template type
                    If TypeOf SelectedTemplate Is TemplateCsv Then
                        'Get content
                        Dim Content = AdvancedGridViewHelper.ComposeCsvContent(Entities, CType(SelectedTemplate, TemplateCsv), DB)

                        'Save file
                        Common.SaveToCsv(Content, String.Format("ralvaro_{0}_export.csv", DB.View.Find("product").Name.ToLower.Replace(" ", "_")), DB)
                    Else
                        'Create exporting model
                        Dim ExportingModel As New EntityCollectionModel(Entities)

                        'Get content
                        Using Composer As New TextComposer(DB)
                            ' Formatting uses the template's CultureInfo name when one is set, and
                            ' the current culture otherwise.
                            Dim Content = Composer.Compose(ExportingModel, SelectedTemplate.Content, True, If(SelectedTemplate.CultureInfo IsNot Nothing, New System.Globalization.CultureInfo(SelectedTemplate.CultureInfo), Globalization.CultureInfo.CurrentCulture))

                            'Save file
                            Dim Dialog As New SaveFileDialog
                            With Dialog
                                ' The dialog opens in the folder that was remembered from the last
                                ' save.
                                .InitialDirectory = My.Settings.FileDialogPath
                                .Filter = "Soubory XML|*.xml|All Files|*.*"
                                ' The suggested file name comes from the product view's name,
                                ' lowercased with spaces turned into underscores. For example,
                                ' "Stock Items" becomes "ralvaro_stock_items_export.xml".
                                .FileName = String.Format("ralvaro_{0}_export.xml", DB.View.Find("product").Name.ToLower.Replace(" ", "_"))
                            End With

                            If Dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                                Try
                                    ' The encoding follows the IsUTF8Enabled setting: UTF-8 when
                                    ' it is on, Encoding.Default when it is off.
                                    IO.File.WriteAllText(Dialog.FileName, Content,
                                                         If(My.Application.DefinitionRepository.Setting.IsUTF8Enabled, System.Text.Encoding.UTF8, System.Text.Encoding.Default))
                                Catch ex As Exception
                                    ' A write failure is reported to the user and not rethrown.
                                    MessageBox.Show("Do zadaného umístění nelze zapisovat.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End Try

                                ' This runs after the Try block, so the folder is remembered even
                                ' if the write failed.
                                My.Settings.FileDialogPath = IO.Path.GetDirectoryName(Dialog.FileName)
                            End If
                        End Using

                    End If
                End If

            End If
        End Using
    End Sub

    ''' <summary>
    ''' Merges each selected product into a destination product that the user chooses, by calling a
    ''' stored procedure once per product.
    ''' </summary>
    Private Sub ToolBar_MergeButtonClicked(e As EventArgs)
        Using DB As New RalvaroContext
            Dim Products = AdvancedGridViewHelper.GetSelectedEntities(Of Product)("product", DB, Grid)

            If Products IsNot Nothing Then
                'Get min id
                Dim MinId = Products.Select(Function(I) I.Id).Min

                'Show form and get input
                Using Form As New Forms.InputForm("Sloučení zboží", "Zadejte ID předmětu, do kterého si přejete vybrané položky vložit:", MinId.ToString, False)

                ' The input form is pre-filled with the smallest selected Id. For example,
                ' selecting 12, 7 and 30 suggests "7".
                If Form.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' IsNumeric guards the CInt below, so text that is not a number produces the
                    ' error message instead of an exception.
                    If IsNumeric(Form.Input) Then

                        'Destination product
                        Dim DestinationProduct = DB.Product.Find(CInt(Form.Input))

                        ' An Id that is not found leads to an error message, and no merge is
                        ' attempted.
                        If DestinationProduct IsNot Nothing Then
                            'Call stored procedure
                            Dim NotMerged As New List(Of ProductBase)
                            For Each Product In Products
                                ' Find returns the instance the context already tracks, so a
                                ' destination that was itself selected is the same object. It is
                                ' skipped instead of being merged into itself.
                                If Product IsNot DestinationProduct Then
                                    Try
                                        ' The procedure is called separately for each product. One
                                        ' failure does not stop the rest of the loop.
                                        DB.Database.ExecuteSqlCommand("CALL proc_merge_product(@p0, @p1)", Product.Id, DestinationProduct.Id)
                                    Catch ex As Exception
                                        NotMerged.Add(Product)
                                    End Try
                                End If
                            Next

                            'Show to user failed merges
                            If NotMerged.Any Then
                                ' Failed products are listed together in a single warning after
                                ' the loop, not one message per failure.
                                MessageBox.Show(String.Format("Zboží s ID {0} nebylo možné sloučit.",
                                                              Common.GetIDsString(NotMerged.Select(Function(x) x.Id.ToString).ToList)),
                                                "Varování",
                                                MessageBoxButtons.OK,
                                                MessageBoxIcon.Warning)
                            End If

                            ' The refresh and reselection happen even when some merges failed,
                            ' because the others may already have been applied.
                            RaiseEvent RefreshRequest(Me)
                            PrimaryKeySelector.SelectPrimaryKey(DestinationProduct.Id)
                        Else
                            'Wrong entity id
                            MessageBox.Show("Předmět se zadaným ID neexistuje.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                    Else
                        'Wrong input
                        MessageBox.Show("Zadaná hodnota není číslo.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
                End Using
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Prints the selected products with a document template that the user picks from the product
    ''' specification list.
    ''' </summary>
    Private Sub ToolBar_PrintButtonClicked(e As EventArgs)
        Using DB As New RalvaroContext
            'Get products
            Dim Entities = AdvancedGridViewHelper.GetSelectedEntities(Of Product)("product", DB, Grid)

            If Entities IsNot Nothing Then
                'Get template
                Dim Template As DocumentTemplate = New frmSelectListSpecification(New Forms.Select.ProductDocumentTemplateSpecification(DB)).GetSelectedEntity(Of DocumentTemplate)()

                If Template IsNot Nothing Then
                    Dim PrintingController As New PrintingController(DB)
                    PrintingController.Execute(Entities, Template)
                End If

                ' SaveChanges runs whether or not a template was chosen, but a refresh is
                ' requested only after an actual print.
                DB.SaveChanges()
                If Template IsNot Nothing Then RaiseEvent RefreshRequest(Me)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Shows three totals for the selected products: pieces in stock, purchase value and sale
    ''' value.
    ''' </summary>
    Private Sub ToolBar_SummaryButtonClicked(e As EventArgs)
        Using DB As New RalvaroContext
            'Get entities
            Dim Entities = AdvancedGridViewHelper.GetSelectedEntities(Of Product)("product", DB, Grid)
            If Entities Is Nothing Then Exit Sub

            Dim Summary As New List(Of String)
            Summary.Add(String.Format("Celkový počet kusů skladem: {0}", Entities.Sum(Function(x) x.QuantityStock)))
            ' The purchase value comes from GetBuyValue, which prices stock at recent purchase
            ' prices instead of using the current product price.
            Summary.Add(String.Format("Celková nákupní hodnota: {0} Kč", Entities.Sum(Function(x) GetBuyValue(x))))
            ' The sale value is stock multiplied by the current price, with no regard to the
            ' purchase history.
            Summary.Add(String.Format("Celková prodejní hodnota: {0} Kč", Entities.Sum(Function(x) x.QuantityStock * x.GetPrice)))
            MessageBox.Show(String.Join(vbNewLine, Summary.ToArray), "Souhrn zboží", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Using
    End Sub

    ''' <summary>
    ''' Assigns the current stock to purchases newest first, each purchase covering at most its own
    ''' quantity. Example: stock 5, newest buy 3 at 100 and older buy 4 at 80 gives 3×100 + 2×80 =
    ''' 460. Stock beyond all purchases adds nothing.
    ''' </summary>
    Private Function GetBuyValue(Product As Product) As Decimal
        Dim BuyValue As Decimal = 0
        Dim CurrentQuantityWithoutConfiguration As Decimal = Product.QuantityStock

        'Process buys
        For Each Buy As BuyItem In Product.BuyItemCollection.OrderByDescending(Function(x) x.Date).ToList
            'Calculate used quantity and value
            Dim UsedQuantityWithoutConfiguration As Decimal = Math.Min(CurrentQuantityWithoutConfiguration, Buy.QuantityWithoutConfiguration)

            BuyValue += (UsedQuantityWithoutConfiguration * Buy.Price)
            ' The remaining stock goes down by the quantity just priced. The loop stops early once
            ' it reaches zero.
            CurrentQuantityWithoutConfiguration -= UsedQuantityWithoutConfiguration

            'All quantity used, remaining is zero
            If CurrentQuantityWithoutConfiguration = 0 Then Exit For
        Next

        Return BuyValue
    End Function

#End Region

#Region "Buy"

    ''' <summary>
    ''' Builds one new buy per selected product and shows all of them in a single collection form.
    ''' They are saved only on OK. On Cancel they are discarded when the context is disposed.
    ''' </summary>
    Private Sub ToolBar_BuyCreateButtonClicked(e As EventArgs)
        Using DB As New RalvaroContext
            'Declare controller
            Dim CollectionController As New Controllers.Form.Collection.Distribution.Product.BuyCollectionFormController("Vytvoření nákupů ke zboží", DB)

            'Get products
            Dim Entities = AdvancedGridViewHelper.GetSelectedEntities(Of Product)("product", DB, Grid)

            If Entities IsNot Nothing Then
                'Create entity instance
                Dim NewDistributions = CreateBuys(Entities, DB)

                'Show and handle
                If CollectionController.Show(Entities, NewDistributions) = Windows.Forms.DialogResult.OK Then
                    DB.SaveChanges()

                    RaiseEvent RefreshRequest(Me)
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Each product gets its own Buy with a single item: quantity 1, the product's current title
    ''' and price, and both the foreign key and the navigation property set.
    ''' </summary>
    Private Function CreateBuys(Products As IList(Of Product), DB As Ralvaro.Platform.Database.Context) As IList(Of Ralvaro.Platform.Database.Buy)
        Dim Buys As New List(Of Ralvaro.Platform.Database.Buy)
        Dim Factory As New BuyFactory

        For Each Product In Products
            Dim Buy = Factory.Create(DB)

            ' The item comes from the context's own Create, so it is built by the same context
            ' that will save it.
            Dim BuyItem = DB.BuyItem.Create
            BuyItem.IdProduct = Product.Id
            BuyItem.Product = Product
            BuyItem.Buy = Buy
            BuyItem.Title = Product.GetTitle
            BuyItem.Price = Product.GetPrice
            BuyItem.QuantityWithoutUnit = 1

            Buy.ItemCollection.Add(BuyItem)
            ' Adding each Buy to the context is what makes SaveChanges insert it, together with
            ' its item.
            DB.Buy.Add(Buy)

            Buys.Add(Buy)
        Next

        Return Buys
    End Function

    ''' <summary>
    ''' Shows the existing buys of the selected products. Buys are reached through their items, and
    ''' null references are dropped.
    ''' </summary>
    Private Sub ToolBar_BuyDisplayButtonClicked(e As EventArgs)
        Using DB As New RalvaroContext
            'Declare controller
            Dim CollectionController As New Controllers.Form.Collection.Distribution.Product.BuyCollectionFormController("Nákupy ke zboží", DB)

            'Get products
            Dim Entities = AdvancedGridViewHelper.GetSelectedEntities(Of Product)("product", DB, Grid)

            If Entities IsNot Nothing Then
                'Load items
                Dim Buys = Entities.SelectMany(Function(x) x.BuyItemCollection).Select(Function(x) x.Buy).Where(Function(x) x IsNot Nothing).Distinct.ToList

                'Show and handle
                If CollectionController.Show(Entities, Buys) = Windows.Forms.DialogResult.OK Then
                    DB.SaveChanges()

                    RaiseEvent RefreshRequest(Me)
                End If
            End If
        End Using
    End Sub

#End Region

#Region "Sell"

    ''' <summary>
    ''' Works like the buy creation above, but with sells, and each item is marked as a product
    ''' item.
    ''' </summary>
    Private Sub ToolBar_SellCreateButtonClicked(e As EventArgs)
        Using DB As New RalvaroContext
            'Declare controller
            Dim CollectionController As New Controllers.Form.Collection.Distribution.Product.SellCollectionFormController("Vytvoření objednávek ke zboží", DB)

            'Get products
            Dim Entities = AdvancedGridViewHelper.GetSelectedEntities(Of Product)("product", DB, Grid)

            If Entities IsNot Nothing Then
                'Create entity instance
                Dim NewDistributions = CreateSells(Entities, DB)

                'Show and handle
                If CollectionController.Show(Entities, NewDistributions) = Windows.Forms.DialogResult.OK Then
                    DB.SaveChanges()

                    RaiseEvent RefreshRequest(Me)
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Each product gets its own Sell with one product-type item at quantity 1, the current title
    ''' and the current price.
    ''' </summary>
    Private Function CreateSells(Products As IList(Of Product), DB As Ralvaro.Platform.Database.Context) As IList(Of Sell)
        Dim Sells As New List(Of Sell)
        Dim Factory As New SellFactory

        For Each Product In Products
            Dim Sell = Factory.Create(DB)

            Dim SellItem = DB.SellItem.Create
            ' The item type is set explicitly here, unlike in CreateBuys, to mark the line as a
            ' product line.
            SellItem.Type = SellItemType.Product
            SellItem.IdProduct = Product.Id
            SellItem.Product = Product
            SellItem.Sell = Sell
            SellItem.Title = Product.GetTitle
            SellItem.Price = Product.GetPrice
            SellItem.QuantityWithoutUnit = 1

            Sell.ItemCollection.Add(SellItem)
            DB.Sell.Add(Sell)

            Sells.Add(Sell)
        Next

        Return Sells
    End Function

    ''' <summary>
    ''' Lists the existing sells of the selected products, collecting them through their items and
    ''' removing duplicates in the same way as the buy display.
    ''' </summary>
    Private Sub ToolBar_SellDisplayButtonClicked(e As EventArgs)
        Using DB As New RalvaroContext
            'Declare controller
            Dim CollectionController As New Controllers.Form.Collection.Distribution.Product.SellCollectionFormController("Objednávky ke zboží", DB)

            'Get products
            Dim Entities = AdvancedGridViewHelper.GetSelectedEntities(Of Product)("product", DB, Grid)

            If Entities IsNot Nothing Then
                'Load items
                Dim Sells = Entities.SelectMany(Function(x) x.SellItemCollection).Select(Function(x) x.Sell).Where(Function(x) x IsNot Nothing).Distinct.ToList

                'Show and handle
                If CollectionController.Show(Entities, Sells) = Windows.Forms.DialogResult.OK Then
                    DB.SaveChanges()

                    RaiseEvent RefreshRequest(Me)
                End If
            End If
        End Using
    End Sub

#End Region

#Region "Grid"

    ''' <summary>
    ''' Async Sub because this is an event handler. The Using block encloses the Await, so the
    ''' context stays alive until the chosen action has finished.
    ''' </summary>
    Private Async Sub Grid_CellMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        If IsActionFlagSelected(e) Then
            Using Context As New RalvaroContext
                'Load entity
                Dim Entity = AdvancedGridViewHelper.GetSelectedEntity(Of Product)("product", Context, Grid)

                If Entity IsNot Nothing Then
                    'Load entity product action caches
                    Dim ProductActions = Context.ProductActionCache.Where(Function(x) x.ProductId = Entity.Id) _
                        .Select(Function(x) x.ProductAction).ToList

                    'Is any product action available?
                    If ProductActions.Any Then
                        'Show selection form and get result
                        Dim ProductAction = New Controllers.Form.Selection.ProductActionSelectionFormController().ShowDialog(ProductActions)

                        If ProductAction IsNot Nothing Then
                            Dim CommandHandler = New ProductActionCommandHandler(Context)

                            Try
                                'Handle command
                                Await CommandHandler.ExecuteAsync(New Dictionary(Of ProductAction, IEnumerable(Of Product)) From {{ProductAction, {Entity}}})
                            Catch ex As Exception
                                ' Errors from the action are shown as a message, and the refresh
                                ' below still runs.
                                MessageBox.Show(ex.Message, "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End Try

                            RaiseEvent RefreshRequest(Me)
                        End If
                    End If
                End If
            End Using
        End If
    End Sub

#End Region

#End Region

End Class
End Namespace
