Imports Ralvaro.App.Desktop
Imports Ralvaro.App.Desktop.Controllers
Imports Ralvaro.App.Desktop.Controllers.Entity
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.Platform.Database

''' <summary>
''' Products: the product card through its create and modify controllers, copy and merge
''' through the product toolbar on a loaded grid, removal, and the CSV lines of the export.
''' </summary>
Public Class ProductTests

    Public Sub New()
        ' Runs once per test, since xUnit builds a new instance for each.
        TestDatabase.Use()
    End Sub

    <Fact>
    Public Sub CreatesAProductWithTitleAndPrice()
        Dim Controller As New ProductCreateController
        Dim Key As Object() = Nothing
        ' The controller raises SelectRequest with the new product's primary key, which is
        ' captured to find the product.
        AddHandler Controller.SelectRequest, Sub(PrimaryKey) Key = PrimaryKey

        ' Fill types title and price into the ProductForm that Create opens, then confirms it.
        Answer(Of ProductForm)(AddressOf Controller.Create, Sub(Form) Fill(Form, "Hrnek modrý", 249.5D))

        Try
            Using DB As New RalvaroContext
                Dim Product = DB.Product.Find(Key)
                ' The invariant culture gives "249.50" with a dot on any machine.
                Assert.Equal({"Hrnek modrý", "249.50"}, {Product.GetTitle(), Product.GetPrice().ToString("0.00", Globalization.CultureInfo.InvariantCulture)})
            End Using
        Finally
            ' Key(0) is the product's Id.
            Delete(CInt(Key(0)))
        End Try
    End Sub

    <Fact>
    Public Sub EditsTitleAndPrice()
        Dim Id = NewProduct("ZP-E", "Hrnek", 100D)
        Try
            ' The modify controller takes the primary key as an array of its values.
            Answer(Of ProductForm)(Sub() Call New ProductModifyController().ShowDialog({Id}), Sub(Form) Fill(Form, "Hrnek velký", 120D))

            Using DB As New RalvaroContext
                Dim Product = DB.Product.Find(Id)
                Assert.Equal("Hrnek velký", Product.GetTitle())
                Assert.Equal(120D, Product.GetPrice())
            End Using
        Finally
            Delete(Id)
        End Try
    End Sub

    <Fact>
    Public Sub CopiesTheSelectedProduct()
        Dim Id = NewProduct("ZP-C", "Konvice", 459D)
        Try
            ' WithGrid shows only products coded ZP-C, so the single loaded row is the one copied.
            WithGrid("ZP-C", Sub(ToolBar, Grid)
                                 ' The copy opens in a ProductForm filled from the original; OK
                                 ' saves it unchanged.
                                 Answer(Of ProductForm)(Sub() Click(ToolBar, "tsbCopy"), Sub(Form) Form.tsbOK.PerformClick())
                             End Sub)

            Using DB As New RalvaroContext
                Dim Copies = DB.Product.Where(Function(x) x.Code = "ZP-C").ToList()
                ' The original and its copy share the code ZP-C, so exactly two rows match.
                Assert.Equal(2, Copies.Count)
                Assert.All(Copies, Sub(x) Assert.Equal({"Konvice", "459"}, {x.GetTitle(), x.GetPrice().ToString("0")}))
            End Using
        Finally
            ' Deleting by code removes both the original and the copy.
            Delete("ZP-C")
        End Try
    End Sub

    ''' <summary>
    ''' proc_merge_product moves the merged product's buy items and images to the product named in
    ''' the input window and deletes the merged one.
    ''' </summary>
    <Fact>
    Public Sub MergeMovesTheRelationsIntoTheTarget()
        ' Both products share the code ZP-M, so the grid loads both and merging works on them.
        Dim Target = NewProduct("ZP-M", "Cíl", 10D)
        Dim Source = NewProduct("ZP-M", "Zdroj", 20D)
        Using DB As New RalvaroContext
            ' A buy item and an image on the source are what the merge must move.
            DB.Database.ExecuteSqlCommand("INSERT INTO buy_item (IdProduct, Title, Price, Quantity, Date, Sequence) VALUES (@p0, 'Nákup', 5, 1, NOW(), 0)", Source)
            DB.Database.ExecuteSqlCommand("INSERT INTO product_image (ProductId, Name, Sequence) VALUES (@p0, 'a.png', 0)", Source)
        End Using
        Try
            WithGrid("ZP-M", Sub(ToolBar, Grid)
                                 ' Every loaded row is selected before Merge is clicked.
                                 For Each Row As DataGridViewRow In Grid.Rows
                                     Row.Selected = True
                                 Next
                                 Answer(Of InputForm)(Sub() Click(ToolBar, "tsbMerge"), Sub(Form)
                                                                                           ' The input window takes the target's Id as text.
                                                                                           Form.InputTextBox.Text = Target.ToString()
                                                                                           Form.OKButton.PerformClick()
                                                                                       End Sub)
                             End Sub)

            Using DB As New RalvaroContext
                ' The source product is gone after the merge.
                Assert.Null(DB.Product.Find(Source))
                Dim Merged = DB.Product.Find(Target)
                Assert.Equal({"Nákup"}, Merged.BuyItemCollection.Select(Function(x) x.Title))
                Assert.Equal({"a.png"}, Merged.ImageCollection.Select(Function(x) x.Name))
            End Using
        Finally
            Using DB As New RalvaroContext
                ' Both Ids are listed, so buy items are removed whether or not the merge moved
                ' them. The products are deleted after this.
                DB.Database.ExecuteSqlCommand("DELETE FROM buy_item WHERE IdProduct IN (@p0, @p1)", Target, Source)
            End Using
            Delete("ZP-M")
        End Try
    End Sub

    ''' <summary>
    ''' A product with a sell item stays: the database refuses to delete it. One without stays
    ''' no longer.
    ''' </summary>
    <Fact>
    Public Sub RemovesOnlyAProductNotInUse()
        Dim Used = NewProduct("ZP-R", "Prodané", 1D)
        Dim Unused = NewProduct("ZP-R", "Neprodané", 1D)
        Using DB As New RalvaroContext
            ' The sell item that refers to Used is what makes the database refuse its deletion.
            DB.Database.ExecuteSqlCommand("INSERT INTO sell_item (IdProduct, Type, Title, Price, Quantity, Date, Sequence) VALUES (@p0, 1, 'Prodej', 1, 1, NOW(), 0)", Used)
        End Using
        Try
            For Each Id In {Used, Unused}
                Dim Handler As New EntityRemoveHandler(Of Product)(New Keys(Id))
                ' Each window the handler opens is answered with Yes, so the removal is confirmed
                ' for both products.
                TestDatabase.CloseWindows(AddressOf Handler.Execute, Sub(Window) Window.DialogResult = DialogResult.Yes)
            Next

            Using DB As New RalvaroContext
                Assert.NotNull(DB.Product.Find(Used))
                Assert.Null(DB.Product.Find(Unused))
            End Using
        Finally
            Using DB As New RalvaroContext
                ' The sell item goes first, so Used can then be deleted by code.
                DB.Database.ExecuteSqlCommand("DELETE FROM sell_item WHERE IdProduct = @p0", Used)
            End Using
            Delete("ZP-R")
        End Try
    End Sub

    ''' <summary>
    ''' The removal's wait window gives the main window back: under Mono a modal window that is only
    ''' hidden leaves the windows behind it disabled.
    ''' </summary>
    <Fact>
    Public Sub RemovalLeavesTheMainWindowEnabled()
        Dim Id = NewProduct("ZP-W", "Miska", 1D)
        Try
            ' The main window is shown, so a modal window can disable it and the test can see
            ' whether it is enabled again.
            Using Main As New System.Windows.Forms.Form, Timer As New Timer With {.Interval = 300}
                ' Each tick answers Yes on every open window except Main and the PerformerForm.
                ' The wait window is left to end by itself, which is what the test checks.
                AddHandler Timer.Tick, Sub() Application.OpenForms.Cast(Of System.Windows.Forms.Form)().Where(Function(x) x IsNot Main AndAlso x.GetType().Name <> "PerformerForm").ToList().ForEach(Sub(x) x.DialogResult = DialogResult.Yes)
                Main.Show()
                Timer.Start()
                ' Execute returns only once its windows are done, so Main.Enabled below reflects
                ' the state after removal.
                Call New EntityRemoveHandler(Of Product)(New Keys(Id)).Execute()
                Assert.True(Main.Enabled)
            End Using
        Finally
            Delete(Id)
        End Try
    End Sub

    ''' <summary>
    ''' With no row selected the summary only says so, as the other grid jobs do.
    ''' </summary>
    <Fact>
    Public Sub SummaryWithoutASelectionOnlySaysSo()
        Dim Shown As New List(Of String)
        ' No product has the code ZP-none, so the grid loads no row and nothing is selected. Each
        ' window the click shows is closed and its title recorded.
        WithGrid("ZP-none", Sub(ToolBar, Grid) TestDatabase.CloseWindows(Sub() Click(ToolBar, "SummaryButton"), Sub(Window) Shown.Add(Window.Text)))
        Assert.Equal({"Neplatná operace"}, Shown)
    End Sub

    <Fact>
    Public Sub ExportsOneCsvLinePerProduct()
        Dim Id = NewProduct("ZP-X", "Talíř", 89.9D)
        Try
            Using DB As New RalvaroContext
                ' The template's placeholders are replaced per product. [model] yields the code
                ' ZP-X and [price] gives two decimals, here 89.90.
                Dim Content = Helpers.AdvancedGridViewHelper.ComposeCsvContent({DB.Product.Find(Id)}, New Model.TemplateCsv With {.Content = "[id];[title];[model];[price]"}, DB)
                ' One line per product, each ended with vbNewLine.
                Assert.Equal(String.Format("{0};Talíř;ZP-X;89.90{1}", Id, vbNewLine), Content)
            End Using
        Finally
            Delete(Id)
        End Try
    End Sub

    ''' <summary>
    ''' The card's buys and sells tab lists the product's sell items with their order and customer.
    ''' </summary>
    <Fact>
    Public Sub ListsTheProductsSellsOnItsCard()
        Dim Id = NewProduct("ZP-S", "Kolo", 1D)
        Dim Sell As Integer
        Using DB As New RalvaroContext
            Dim NewSell = New Factories.SellFactory().Create(DB)
            NewSell.InvName = "Jan"
            NewSell.InvSurname = "Novák"
            Dim Item = DB.SellItem.Create()
            ' The sell item is loaded from the product, which ties the sale to it.
            Item.Load("product", DB.Product.Find(Id), DB)
            NewSell.ItemCollection.Add(Item)
            DB.Sell.Add(NewSell)
            DB.SaveChanges()
            ' SaveChanges assigns the order's Id, which is expected in the listed row.
            Sell = NewSell.Id
        End Using
        Try
            Dim Listed As String() = Nothing
            Answer(Of ProductForm)(Sub() Call New ProductModifyController().ShowDialog({Id}), Sub(Form)
                                                                                             Form.TabControl.SelectedTab = Form.SalesTabPage
                                                                                             ' Each row becomes "IdSell Customer". The customer
                                                                                             ' shows as InvName and InvSurname, so "Jan Novák".
                                                                                             Listed = Form.SalesPanel.SellDGV.Rows.Cast(Of DataGridViewRow)().Select(Function(x) $"{x.Cells("IdSell").Value} {x.Cells("Customer").Value}").ToArray()
                                                                                             Form.tsbCancel.PerformClick()
                                                                                         End Sub)
            Assert.Equal({$"{Sell} Jan Novák"}, Listed)
        Finally
            Using DB As New RalvaroContext
                ' The order is deleted before the product it sold.
                DB.Database.ExecuteSqlCommand("DELETE FROM sell WHERE Id = @p0", Sell)
            End Using
            Delete(Id)
        End Try
    End Sub

    ''' <summary>
    ''' Saving the selected images of the card's gallery into a folder: an image with only a Url
    ''' (no stored picture) is told of and left out, the others are written.
    ''' </summary>
    <Fact>
    Public Sub SavesTheSelectedImagesWithoutTheOneThatHasNoPicture()
        Dim Id = NewProduct("ZP-I", "Obraz", 1D)
        ' A fresh folder in the temp path, removed with its contents in Finally.
        Dim Folder = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(Folder)
        Dim Picture As Byte()
        ' A 2×2 PNG gives real picture bytes to store and later compare with the written file.
        Using Bitmap As New Drawing.Bitmap(2, 2), Stream As New IO.MemoryStream
            Bitmap.Save(Stream, Drawing.Imaging.ImageFormat.Png)
            Picture = Stream.ToArray()
        End Using
        ' The shared save path is kept so Finally can restore it.
        Dim SavedPath = TestDatabase.Settings.frmProductImagePath
        Try
            Using DB As New RalvaroContext, Window As New System.Windows.Forms.Form, List As New ListView, Images As New ImageList
                Dim Product = DB.Product.Find(Id)
                ' a.png has only a Url and no stored picture, which is the case that must be
                ' reported and left out.
                Product.ImageCollection.Add(New ProductImage With {.Name = "a.png", .Url = "http://example.cz/a.png", .Sequence = 0})
                DB.SaveChanges()
                Dim Stored As New ProductImage With {.Name = "b.png", .Sequence = 1}
                Product.ImageCollection.Add(Stored)
                ' b.png gets its picture stored through SaveImage before the second SaveChanges.
                Ralvaro.Platform.ImageHelper.SaveImage(Stored, Picture, DB)
                DB.SaveChanges()
                Window.Controls.Add(List)
                Window.Show()
                ' The gallery is filled from the product's images, and then every item is
                ' selected.
                Helpers.ImageHelper.LoadGallery(List, Images, Product)
                For Each Item As ListViewItem In List.Items
                    Item.Selected = True
                Next
                ' DownloadImages writes into this folder.
                TestDatabase.Settings.frmProductImagePath = Folder
                Dim Shown As New List(Of String)
                ' The dialog titled Chyba reports a.png. Each dialog is answered OK so the call
                ' can go on to the next image.
                Answer(Sub() Helpers.ImageHelper.DownloadImages(List, Product, DB), Sub(Dialog)
                                                                                     Shown.Add(Dialog.Text)
                                                                                     Dialog.DialogResult = DialogResult.OK
                                                                                 End Sub)

                Assert.Contains("Chyba", Shown)
                ' Only b.png is written, and its bytes equal the stored picture.
                Assert.Equal({"b.png"}, IO.Directory.GetFiles(Folder).Select(Function(x) IO.Path.GetFileName(x)))
                Assert.Equal(Picture, IO.File.ReadAllBytes(IO.Path.Combine(Folder, "b.png")))
            End Using
        Finally
            TestDatabase.Settings.frmProductImagePath = SavedPath
            IO.Directory.Delete(Folder, True)
            Dim Pictures As List(Of Integer)
            Using DB As New RalvaroContext
                ' The stored image Ids are read before the product is deleted, and the image rows
                ' themselves are removed last.
                Pictures = DB.Database.SqlQuery(Of Integer)("SELECT ImageId FROM product_image WHERE ProductId = @p0 AND ImageId IS NOT NULL", Id).ToList()
            End Using
            Delete(Id)
            Using DB As New RalvaroContext
                Pictures.ForEach(Sub(x) DB.Database.ExecuteSqlCommand("DELETE FROM image WHERE Id = @p0", x))
            End Using
        End Try
    End Sub

    Private Shared Sub Fill(Form As ProductForm, Title As String, Price As Decimal)
        Form.TitleTextBox.Text = Title
        ' The price box sits somewhere inside DetailPanel, so the search is recursive. Its Value
        ' is set directly rather than its text.
        DirectCast(Form.DetailPanel.Controls.Find("PriceTextBox", True).Single(), Controls.DecimalTextBox).Value = Price
        ' ValidateChildren runs the controls' validation, so the typed values are taken before OK
        ' is clicked.
        Form.ValidateChildren()
        Form.tsbOK.PerformClick()
    End Sub

    ''' <summary>
    ''' Loads the products whose code is Code into a grid in a shown window and hands the product
    ''' toolbar and the grid to Action.
    ''' </summary>
    Private Shared Sub WithGrid(Code As String, Action As Action(Of ToolStrip, System.Windows.Forms.DataGridView))
        Using Window As New System.Windows.Forms.Form, Grid As New DataGridControl With {.Dock = DockStyle.Fill}
            Window.Controls.Add(Grid)
            Window.Show()
            ' The setting is shared and is left switched off after the grid loads.
            TestDatabase.Settings.SearchEnabled = False
            Dim Controller As New ViewController(Grid, False)
            Controller.Load("product")
            ' The code is formatted straight into the constraint's text, so it must hold no quote.
            Controller.AddConstraint(New Constraint(String.Format("Code = '{0}'", Code)))
            Controller.NavigateFirst()
            ' The product toolbar is built for the loaded grid, so its buttons act on that grid's
            ' rows.
            Action(New Controllers.View.ProductViewController(Grid.GridView).GetToolBar(), Grid.GridView)
        End Using
    End Sub

    Private Shared Sub Click(ToolBar As ToolStrip, Name As String)
        Dim Items = ToolBar.Items.Cast(Of ToolStripItem)().ToList()
        ' Items in drop-downs one level deep are searched too. Single fails if the name is missing
        ' or appears twice.
        Items.AddRange(Items.OfType(Of ToolStripDropDownItem)().SelectMany(Function(x) x.DropDownItems.Cast(Of ToolStripItem)()).ToList())
        Items.Single(Function(x) x.Name = Name).PerformClick()
    End Sub

    Private Shared Function NewProduct(Code As String, Title As String, Price As Decimal) As Integer
        Using DB As New RalvaroContext
            ' The factory's product is added to the context before SetTitle and SetPrice, which
            ' both take the context.
            Dim Product = New Factories.ProductFactory().Create(DB)
            Product.Code = Code
            DB.Product.Add(Product)
            Product.SetTitle(Title, DB)
            Product.SetPrice(Price, DB)
            DB.SaveChanges()
            ' SaveChanges has assigned the Id by the time it is returned.
            Return Product.Id
        End Using
    End Function

    Private Shared Sub Delete(Id As Integer)
        Using DB As New RalvaroContext
            DB.Database.ExecuteSqlCommand("DELETE FROM product WHERE Id = @p0", Id)
        End Using
    End Sub

    Private Shared Sub Delete(Code As String)
        Using DB As New RalvaroContext
            ' Removes every product with the code, such as a copy or a merge pair.
            DB.Database.ExecuteSqlCommand("DELETE FROM product WHERE Code = @p0", Code)
        End Using
    End Sub


End Class
