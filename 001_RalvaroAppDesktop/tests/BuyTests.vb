Imports System.IO
Imports Ralvaro.App.Desktop
Imports Ralvaro.App.Desktop.Controllers.Entity
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database

''' <summary>
''' Buys through the buy window: create with items, item edit, status change and stock, item
''' CSV import, remove from the grid.
''' </summary>
Public Class BuyTests

    Public Sub New()
        TestDatabase.Use()
    End Sub

    ''' <summary>
    ''' Runs Action; each step waits until the newest visible window is of its type and then acts on
    ''' it after the timer's tick, so that a step may open a modal window of its own. A window no
    ''' step takes for 10 s is closed, so that a broken job fails the test instead of hanging it.
    ''' </summary>
    Private Shared Sub Drive(Action As Action, ParamArray Steps As (Window As String, Act As Action(Of Form))())
        Dim Pending As New Queue(Of (Window As String, Act As Action(Of Form)))(Steps)
        Dim Idle As Integer
        Using Timer As New Timer With {.Interval = 200}
            AddHandler Timer.Tick, Sub()
                                       Dim Top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Visible)
                                       If Top Is Nothing Then Return
                                       If Pending.Any() AndAlso Top.GetType().Name = Pending.Peek().Window Then
                                           Dim Act = Pending.Dequeue().Act
                                           Idle = 0
                                           Top.BeginInvoke(Sub() Act(Top))
                                       ElseIf Idle > 50 Then
                                           Top.BeginInvoke(Sub() Top.Close())
                                       Else
                                           Idle += 1
                                       End If
                                   End Sub
            Timer.Start()
            Action.Invoke()
        End Using
        Assert.Empty(Pending)
    End Sub

    Private Shared Sub FillItem(Window As Form, Quantity As Integer, Price As Decimal, Optional Title As String = Nothing)
        With DirectCast(Window, Forms.Buy.ItemForm)
            If Title IsNot Nothing Then .TitleTextBox.Text = Title
            .QuantityTextBox.Text = Quantity.ToString()
            .PriceTextBox.Value = Price
            .tsbOK.PerformClick()
        End With
    End Sub

    Private Shared Function Confirm() As (Window As String, Act As Action(Of Form))
        Return ("BuyForm", Sub(Window) DirectCast(Window, Forms.BuyForm).tsbOK.PerformClick())
    End Function

    ''' <summary>
    ''' The item of a saved buy of status Ongoing: Quantity of a new product titled Title.
    ''' </summary>
    Private Shared Function SeedBuy(Title As String, Quantity As Integer) As BuyItem
        Using DB As New RalvaroContext
            Dim Product = New Factories.ProductFactory().Create(DB)
            Product.SetTitle(Title, DB)
            Dim Buy = New Factories.BuyFactory().Create(DB)
            Buy.IdStatus = DB.BuyStatus.First(Function(x) x.Stock = BuyStatusStockType.Ongoing).Id
            Dim Item As New BuyItem With {.Title = Title, .QuantityWithoutUnit = Quantity, .Price = 10D, .Product = Product}
            Buy.ItemCollection.Add(Item)
            DB.Buy.Add(Buy)
            DB.SaveChanges()
            Return Item
        End Using
    End Function

    Private Shared Sub Clean(Title As String)
        Using DB As New RalvaroContext
            DB.Database.ExecuteSqlCommand("DELETE FROM buy WHERE Id IN (SELECT IdBuy FROM buy_item WHERE Title LIKE @p0)", Title & "%")
            DB.Database.ExecuteSqlCommand("DELETE FROM product WHERE Id IN (SELECT IdProduct FROM product_title WHERE Title LIKE @p0)", Title & "%")
        End Using
    End Sub

    <Fact>
    Public Sub CreatesABuyWithItems()
        Try
            Drive(Sub() Call New BuyCreateController().Create(),
                  ("BuyForm", Sub(Window) DirectCast(Window, Forms.BuyForm).ItemAddButton.PerformClick()),
                  ("ItemForm", Sub(Window) FillItem(Window, 4, 25D, "Kabel T1")),
                  Confirm())

            Using DB As New RalvaroContext
                Dim Item = DB.BuyItem.Single(Function(x) x.Title = "Kabel T1")
                Assert.Equal(4, Item.QuantityWithoutUnit)
                Assert.Equal(25D, Item.Price)
                Assert.NotNull(Item.Buy)
            End Using
        Finally
            Clean("Kabel T1")
        End Try
    End Sub

    <Fact>
    Public Sub EditsAnItemsQuantityAndPrice()
        Try
            Dim Seeded = SeedBuy("Myš T2", 2)
            Drive(Sub() Call New BuyModifyController().ShowDialog({Seeded.IdBuy}),
                  ("BuyForm", Sub(Window) DirectCast(Window, Forms.BuyForm).ItemEditButton.PerformClick()),
                  ("ItemForm", Sub(Window) FillItem(Window, 7, 99D)),
                  Confirm())

            Using DB As New RalvaroContext
                Dim Item = DB.BuyItem.Find(Seeded.Id)
                Assert.Equal(7, Item.QuantityWithoutUnit)
                Assert.Equal(99D, Item.Price)
            End Using
        Finally
            Clean("Myš T2")
        End Try
    End Sub

    ''' <summary>
    ''' A double-click on the item grid's column header edits no item, though an item is current.
    ''' </summary>
    <Fact>
    Public Sub ADoubleClickOnAColumnHeaderEditsNoItem()
        Try
            Dim Seeded = SeedBuy("Myš T7", 1)
            Dim Seen As List(Of String) = Nothing
            Drive(Sub() Call New BuyModifyController().ShowDialog({Seeded.IdBuy}),
                  ("BuyForm", Sub(Window)
                                  Dim Grid = DirectCast(Window, Forms.BuyForm).ItemBGV
                                  ' The protected OnCellDoubleClick raises the event as the mouse does.
                                  Seen = TestDatabase.CloseWindows(Sub() GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Grid, {New DataGridViewCellEventArgs(0, -1)}))
                                  DirectCast(Window, Forms.BuyForm).tsbOK.PerformClick()
                              End Sub))

            Assert.Empty(Seen)
        Finally
            Clean("Myš T7")
        End Try
    End Sub

    ''' <summary>
    ''' Items of a buy in an Ongoing status are on the way; a status of type Stock puts them in stock.
    ''' </summary>
    <Fact>
    Public Sub StatusOfTypeStockReceivesTheItems()
        Try
            Dim Seeded = SeedBuy("Myš T3", 3)
            Dim Product = Function(DB As RalvaroContext) DB.Product.Find(Seeded.IdProduct)
            Using DB As New RalvaroContext
                Assert.Equal({3, 0}, {Product(DB).QuantityBuyOngoing, CInt(Product(DB).QuantityStock)})
            End Using

            Drive(Sub() Call New BuyModifyController().ShowDialog({Seeded.IdBuy}),
                  ("BuyForm", Sub(Window)
                                  With DirectCast(Window, Forms.BuyForm).StatusComboBox
                                      .SelectedItem = DirectCast(.DataSource, List(Of BuyStatus)).First(Function(x) x.Stock = BuyStatusStockType.Stock)
                                  End With
                                  DirectCast(Window, Forms.BuyForm).tsbOK.PerformClick()
                              End Sub))

            Using DB As New RalvaroContext
                Assert.Equal({0, 3}, {Product(DB).QuantityBuyOngoing, CInt(Product(DB).QuantityStock)})
            End Using
        Finally
            Clean("Myš T3")
        End Try
    End Sub

    ''' <summary>
    ''' Creates a buy and imports Content as its items' CSV file, confirming the pairing and the
    ''' buy. The file is picked in the open-file dialog, which opens in a folder of the test's own
    ''' (Mono's dialog fails to draw a crowded folder's list).
    ''' </summary>
    Private Shared Sub ImportCsv(Content As String)
        Dim Folder = Directory.CreateDirectory(System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ralvaro-buy-tests-" & Guid.NewGuid().ToString("N"))).FullName
        Dim Path As String = System.IO.Path.Combine(Folder, "items.csv")
        Dim Previous = TestDatabase.Settings.FileDialogPath, PreviousDialogFolder = TestDatabase.OpenFileDialogsIn(Folder)
        TestDatabase.Settings.FileDialogPath = Folder
        Try
            File.WriteAllText(Path, Content)
            Drive(Sub() Call New BuyCreateController().Create(),
                  ("BuyForm", Sub(Window) DirectCast(Window, Forms.BuyForm).ItemImportButton.PerformClick()),
                  ("DialogForm", Sub(Window) PickFile(Window, Path)),
                  ("ItemPairForm", Sub(Window) DirectCast(Window, Forms.Buy.ItemPairForm).tsbOK.PerformClick()),
                  ("MessageBoxForm", Sub(Window) Window.DialogResult = DialogResult.Yes),
                  Confirm())
        Finally
            Directory.Delete(Folder, True)
            TestDatabase.Settings.FileDialogPath = Previous
            TestDatabase.OpenFileDialogsIn(PreviousDialogFolder)
        End Try
    End Sub

    ''' <summary>
    ''' Rows are paired with products by title.
    ''' </summary>
    <Fact>
    Public Sub ImportsThreeItemsFromCsv()
        Try
            Dim Product = SeedBuy("Myš T4", 1).IdProduct
            ImportCsv("CODE;TITLE;QUANTITY;PRICE" & vbLf & "T4-1;Myš T4;3;450" & vbLf & "T4-2;Kabel T4;10;89" & vbLf & "T4-3;Adaptér T4;1;199" & vbLf)

            Using DB As New RalvaroContext
                Dim Items = DB.BuyItem.Where(Function(x) x.Code.StartsWith("T4-")).OrderBy(Function(x) x.Code).ToList()
                Assert.Equal({3, 10, 1}, Items.Select(Function(x) x.QuantityWithoutUnit))
                Assert.Equal({450D, 89D, 199D}, Items.Select(Function(x) x.Price))
                Assert.Equal({Product, Nothing, Nothing}, Items.Select(Function(x) x.IdProduct))
                Assert.Single(Items.Select(Function(x) x.IdBuy).Distinct())
            End Using
        Finally
            Clean("Myš T4")
            Clean("Kabel T4")
            Clean("Adaptér T4")
        End Try
    End Sub

    ''' <summary>
    ''' A file with codes and no TITLE column is imported too: each item is titled by its code.
    ''' </summary>
    <Fact>
    Public Sub ImportsItemsFromCsvWithoutTitles()
        Try
            ImportCsv("CODE;QUANTITY;PRICE" & vbLf & "T6-1;2;50" & vbLf & "T6-2;5;20" & vbLf)

            Using DB As New RalvaroContext
                Dim Items = DB.BuyItem.Where(Function(x) x.Code.StartsWith("T6-")).OrderBy(Function(x) x.Code).ToList()
                Assert.Equal({"T6-1", "T6-2"}, Items.Select(Function(x) x.Title))
                Assert.Equal({2, 5}, Items.Select(Function(x) x.QuantityWithoutUnit))
            End Using
        Finally
            Clean("T6-")
        End Try
    End Sub

    ''' <summary>
    ''' Types the path into the file name box of Mono's file dialog and opens it.
    ''' </summary>
    Private Shared Sub PickFile(Window As Form, Path As String)
        Dim Descendants As New List(Of Control)
        Dim Pending As New Queue(Of Control)({Window})
        While Pending.Any()
            For Each Child As Control In Pending.Dequeue().Controls
                Descendants.Add(Child)
                Pending.Enqueue(Child)
            Next
        End While
        Descendants.OfType(Of ComboBox)().First(Function(x) x.DropDownStyle = ComboBoxStyle.DropDown).Text = Path
        Descendants.OfType(Of Button)().First(Function(x) x.Text = "Open").PerformClick()
    End Sub

    <Fact>
    Public Sub RemovesTheSelectedBuyFromTheGrid()
        Try
            Dim Seeded = SeedBuy("Myš T5", 1)
            Using Window As New Form, Grid As New DataGridControl With {.Dock = DockStyle.Fill}
                Window.Controls.Add(Grid)
                Window.Show()
                TestDatabase.Settings.SearchEnabled = False
                Dim Controller As New Controllers.ViewController(Grid, False)
                Dim ToolBar As Controls.ToolBars.BuyToolBar = Nothing
                AddHandler Controller.Loaded, Sub(e) ToolBar = DirectCast(e.ToolBar, Controls.ToolBars.BuyToolBar)
                Controller.Load("buy")
                Controller.AddConstraint(New Constraint($"Id = {Seeded.IdBuy}"))
                Controller.NavigateFirst()
                Grid.GridView.Rows(0).Selected = True

                Drive(Sub() ToolBar.tsbRemove.PerformClick(), ("MessageBoxForm", Sub(Box) Box.DialogResult = DialogResult.Yes))
            End Using

            Using DB As New RalvaroContext
                Assert.Null(DB.Buy.Find(Seeded.IdBuy))
                Assert.False(DB.BuyItem.Any(Function(x) x.IdBuy = Seeded.IdBuy))
            End Using
        Finally
            Clean("Myš T5")
        End Try
    End Sub

End Class
