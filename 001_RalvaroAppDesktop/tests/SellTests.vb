Imports Ralvaro.App.Desktop
Imports Ralvaro.App.Desktop.Controllers.Entity
Imports Ralvaro.App.Desktop.Controllers.Form
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.Platform.Database

''' <summary>
''' Sells: the order form and its items through the create controller, the
''' grid's jobs through the order view controller, mail through the SMTP sink.
''' </summary>
Public Class SellTests

    ''' <summary>
    ''' Points the tests at the test database before each one runs. Each test builds its own rows
    ''' through NewSell or the factories and removes them in its Finally block, so tests don't
    ''' depend on one another's data.
    ''' </summary>
    Public Sub New()
        TestDatabase.Use()
    End Sub

    <Fact>
    Public Sub CreatesAnOrderWithTwoItems()
        ' The controller raises SelectRequest with the primary key of the order it saved. Key
        ' stays Nothing unless that event fires before Find below.
        Dim Controller As New SellCreateController
        Dim Key As Object() = Nothing
        AddHandler Controller.SelectRequest, Sub(PrimaryKey) Key = PrimaryKey

        ' The items are added through the item dialog, as a user would. The order's price should
        ' then be their sum: 1210 + 121 = 1331.
        Answer(Of SellForm)(AddressOf Controller.Create, Sub(Form)
                                                             AddItem(Form.AddBlankButton, "Kolo", 1210)
                                                             AddItem(Form.AddBlankButton, "Zvonek", 121)
                                                             Form.tsbOK.PerformClick()
                                                         End Sub)

        Using DB As New RalvaroContext
            ' Find uses the key array from SelectRequest as it arrives, so its order must match
            ' the entity's key.
            Dim Sell = DB.Sell.Find(Key)
            Try
                ' Items are ordered by Sequence, not by Id, so this also checks that the form
                ' numbers items in the order they were added.
                Assert.Equal({"Kolo", "Zvonek"}, Sell.ItemCollection.OrderBy(Function(x) x.Sequence).Select(Function(x) x.Title))
                Assert.Equal(1331D, Sell.Price)
                ' The price includes VAT at the default 21 %: base and VAT split from it.
                Dim Vat = Sell.ItemCollection.First(Function(x) x.Title = "Kolo").SellItemVat
                ' 1210 includes 21 % VAT, so base = 1210 / 1.21 = 1000 and VAT = 1210 − 1000 =
                ' 210.
                Assert.Equal({1000D, 210D}, {Vat.Base, Vat.Vat})
            Finally
                ' Delete removes the order's mails, its invoices and then the order itself. It
                ' runs in Finally so a failed assertion leaves no order behind.
                Delete(Sell.Id)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' At the zero VAT rate the whole price is the base.
    ''' </summary>
    <Fact>
    Public Sub AnItemAtTheZeroRateIsAllBase()
        Dim Controller As New SellCreateController
        Dim Key As Object() = Nothing
        AddHandler Controller.SelectRequest, Sub(PrimaryKey) Key = PrimaryKey

        Answer(Of SellForm)(AddressOf Controller.Create, Sub(Form)
                                                             ' Rate 0 is set in the item dialog's rate combo.
                                                             ' With no rate given, AddItem leaves the combo at
                                                             ' its default.
                                                             AddItem(Form.AddBlankButton, "Kniha", 300, 0)
                                                             Form.tsbOK.PerformClick()
                                                         End Sub)

        Using DB As New RalvaroContext
            Dim Sell = DB.Sell.Find(Key)
            Try
                Dim Vat = Sell.ItemCollection.Single().SellItemVat
                ' At rate 0, price 300 splits into base 300 and VAT 0.
                Assert.Equal({0D, 300D, 0D}, {Vat.Rate, Vat.Base, Vat.Vat})
            Finally
                Delete(Sell.Id)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ChangesTheStatusAlongTheWorkflow()
        Dim Id = NewSell()
        Try
            Dim Offered As List(Of String) = Nothing
            ' Clicking Stav opens a list dialog of the statuses the selected orders can move to.
            ' The handler records what is offered and picks Potvrzená by its position in that
            ' list.
            WithGrid({Id}, Sub(Bar) Answer(Of frmSelectListSpecification)(Sub() Click(Bar, "Stav"), Sub(Form)
                                                                                                         Dim List = DirectCast(Form.Controls.Find("lbItems", True).First(), ListBox)
                                                                                                         ' Each list entry is a SellStatus. Its Value is the
                                                                                                         ' text shown, so Offered holds the status names in
                                                                                                         ' the order the dialog lists them.
                                                                                                         Offered = List.Items.Cast(Of SellStatus).Select(Function(x) x.Value).ToList()
                                                                                                         List.SelectedIndex = Offered.IndexOf("Potvrzená")
                                                                                                         ' Setting DialogResult closes the modal dialog with
                                                                                                         ' OK, which makes the grid apply the selected
                                                                                                         ' status.
                                                                                                         Form.DialogResult = DialogResult.OK
                                                                                                     End Sub))
            Using DB As New RalvaroContext
                ' A new order from NewSell offers exactly these three next statuses, and picking
                ' Potvrzená stores status 2.
                Assert.Equal({"Potvrzená", "Zaplacená", "Stornovaná"}, Offered)
                Assert.Equal(2S, DB.Sell.Find(Id).IdStatus)
            End Using
        Finally
            Delete(Id)
        End Try
    End Sub

    <Fact>
    Public Sub CompletesTheOrderToTheStatusTheSettingsName()
        Dim Id = NewSell()
        Try
            ' Vyřídit asks for confirmation. Answering Yes lets the completion go ahead.
            WithGrid({Id}, Sub(Bar) Answer(Sub() Click(Bar, "Vyřídit"), Sub(Question) Question.DialogResult = DialogResult.Yes))
            Using DB As New RalvaroContext
                Dim Sell = DB.Sell.Find(Id)
                ' The expected status is read from the first settings row rather than written in,
                ' so the test follows whatever status the settings name.
                Assert.Equal(DB.Setting.First().OrderCompletePrepay, Sell.IdStatus)
                ' Completing also writes a history row for the order, and this checks its message.
                Assert.Contains(DB.SellHistory.Where(Function(x) x.IdOrder = Id), Function(x) x.Message = "Objednávka vyřízena")
            End Using
        Finally
            Delete(Id)
        End Try
    End Sub

    ''' <summary>
    ''' The target defaults to the lowest selected Id; the other order's items move there.
    ''' </summary>
    <Fact>
    Public Sub MergesTheSelectedOrdersIntoTheFirst()
        ' NewSell for Kolo runs first, so Ids(0) gets the lower Id and is the default merge
        ' target. Ids(1) is the order that disappears.
        Dim Ids = {NewSell("Kolo"), NewSell("Zvonek")}
        Try
            ' The merge dialog's proposed target is accepted unchanged with OK.
            WithGrid(Ids, Sub(Bar) Answer(Sub() Click(Bar, "Sloučit"), Sub(Input) Input.DialogResult = DialogResult.OK))
            Using DB As New RalvaroContext
                Assert.Null(DB.Sell.Find(Ids(1)))
                ' After the merge, the surviving order holds both titles. They are sorted before
                ' comparing because the merged items' order is not asserted.
                Assert.Equal({"Kolo", "Zvonek"}, DB.Sell.Find(Ids(0)).ItemCollection.Select(Function(x) x.Title).OrderBy(Function(x) x))
            End Using
        Finally
            ' Both ids are deleted in Finally; deleting the already-merged Ids(1) affects no row.
            Delete(Ids(0))
            Delete(Ids(1))
        End Try
    End Sub

    <Fact>
    Public Sub CopiesAnOrderWithItsItems()
        Dim Id = NewSell()
        Dim Copy As Integer
        Try
            ' Kopírovat opens an order form filled from the selected order, and its OK saves that
            ' as a new order.
            WithGrid({Id}, Sub(Bar) Answer(Sub() Click(Bar, "Kopírovat"), Sub(Form) DirectCast(Form, SellForm).tsbOK.PerformClick()))
            Using DB As New RalvaroContext
                ' The copy is taken to be the newest order by Id. This holds only while nothing
                ' else inserts orders during the test.
                Copy = DB.Sell.Max(Function(x) x.Id)
                Assert.NotEqual(Id, Copy)
                Assert.Equal({"Kolo"}, DB.Sell.Find(Copy).ItemCollection.Select(Function(x) x.Title))
                ' Besides the items, the copy keeps the customer's e-mail set by NewSell.
                Assert.Equal("jan@novak.cz", DB.Sell.Find(Copy).Email)
            End Using
        Finally
            Delete(Id)
            Delete(Copy)
        End Try
    End Sub

    <Fact>
    Public Sub InvoicesAnOrder()
        Dim Id = NewSell()
        Try
            ' Faktura opens a list of the invoices to be created, and Confirm presses its OK
            ' button.
            WithGrid({Id}, Sub(Bar) Answer(Sub() Click(Bar, "Faktura"), AddressOf Confirm))
            Using DB As New RalvaroContext
                Dim Invoice = DB.Invoice.Single(Function(x) x.IdOrder = Id)
                ' The invoice's value equals the order's one item at 1210, and FV is the prefix
                ' expected for it.
                Assert.Equal("FV", Invoice.IdPrefix)
                Assert.Equal({"Kolo"}, Invoice.ItemCollection.Select(Function(x) x.Title))
                Assert.Equal(1210D, Invoice.Value)
            End Using
        Finally
            Delete(Id)
        End Try
    End Sub

    ''' <summary>
    ''' An order saved in the order window (its item with its VAT row) goes; its invoice stays,
    ''' without its order and item links.
    ''' </summary>
    <Fact>
    Public Sub RemovesAnInvoicedOrderAndKeepsTheInvoice()
        Dim Controller As New SellCreateController, Id As Integer
        ' PrimaryKey(0) is the order's Id, narrowed to Integer on assignment.
        AddHandler Controller.SelectRequest, Sub(PrimaryKey) Id = PrimaryKey(0)
        ' The order is made through the order window, not NewSell, so its item also has its VAT
        ' row, as the summary above describes.
        Answer(Of SellForm)(AddressOf Controller.Create, Sub(Form)
                                                             AddItem(Form.AddBlankButton, "Kolo", 1210)
                                                             Form.tsbOK.PerformClick()
                                                         End Sub)
        Dim Key As Object() = Nothing
        Try
            WithGrid({Id}, Sub(Bar) Answer(Sub() Click(Bar, "Faktura"), AddressOf Confirm))
            Using DB As New RalvaroContext
                Dim Invoice = DB.Invoice.Single(Function(x) x.IdOrder = Id)
                ' An invoice is found by both Id and IdPrefix, so its key is saved for the lookup
                ' and cleanup after the order is gone.
                Key = {Invoice.Id, Invoice.IdPrefix}
                ' Before deletion, the invoice item links back to the order's item through
                ' IdSellItem.
                Assert.NotNull(Invoice.ItemCollection.Single().IdSellItem)
            End Using
            ' &Smazat is matched with its access-key ampersand, as the toolbar item's text carries
            ' it. Every window the delete raises is answered Yes.
            WithGrid({Id}, Sub(Bar) TestDatabase.CloseWindows(Sub() Click(Bar, "&Smazat"), Sub(Window) Window.DialogResult = DialogResult.Yes))
            Using DB As New RalvaroContext
                Assert.Null(DB.Sell.Find(Id))
                Dim Invoice = DB.Invoice.Find(Key)
                ' The invoice survives with its order link cleared, and its item survives with its
                ' sell-item link cleared.
                Assert.Null(Invoice.IdOrder)
                Assert.Equal({"Kolo"}, Invoice.ItemCollection.Where(Function(x) x.IdSellItem Is Nothing).Select(Function(x) x.Title))
            End Using
        Finally
            Delete(Id)
            ' Key is Nothing if the invoice was never created, so there is nothing to remove.
            If Key IsNot Nothing Then InvoiceTests.Delete(Key)
        End Try
    End Sub

    ''' <summary>
    ''' Vytvořit nákup on example order 1 moves the pieces of its items into serial-number units;
    ''' the grid's Cena counts them and stays.
    ''' </summary>
    <Fact>
    Public Sub CreatingTheBuyOfAnOrderKeepsItsPrice()
        ' Loads the example data set, whose orders carry Identifier values starting VZOR- and
        ' products with Code values starting VZ-. The Finally below removes them by those
        ' patterns.
        WinFormToolkit.TaskRunner.Execute(New Tasks.Database.LoadExampleTask(Database.SettingProvider.GetSetting()))
        Using DB As New RalvaroContext
            Try
                Dim Id = DB.Sell.Single(Function(x) x.Identifier = "VZOR-O1").Id
                ' The price is read from the view_sell view, the source of the grid's Cena column,
                ' so the check follows what the grid shows rather than the entity.
                Dim Price = Function() DB.Database.SqlQuery(Of Decimal)("SELECT Price FROM view_sell WHERE Id = @p0", Id).Single()
                Dim Before = Price()
                ' Vytvořit nákup creates the buy for the selected order and moves its item pieces
                ' into serial-number units.
                WithGrid({Id}, Sub(Bar) Click(Bar, "Vytvořit nákup"))
                ' Example order VZOR-O1 yields three units across its items.
                Assert.Equal(3, DB.SellItemUnit.Count(Function(x) x.SellItem.IdSell = Id))
                ' The price read before and after must both be 876, so moving pieces into units
                ' must not change what the view counts.
                Assert.Equal({876D, 876D}, {Before, Price()})
            Finally
                ' The example order's buys are found through buy_item rows of VZ- products. They
                ' are deleted before those products, because the subquery needs the product rows
                ' to find them.
                DB.Database.ExecuteSqlCommand("DELETE FROM sell WHERE Identifier LIKE 'VZOR-%'; DELETE FROM buy WHERE Id IN (SELECT IdBuy FROM buy_item WHERE IdProduct IN (SELECT Id FROM product WHERE Code LIKE 'VZ-%'));" &
                    " DELETE FROM product WHERE Code LIKE 'VZ-%'; DELETE FROM customer WHERE Email IN ('keramika@example.cz', 'jana.vzorova@example.cz', 'petr.ukazka@example.cz')")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The e-mail template attaches the order rendered by a document template; the message goes
    ''' through the SMTP sink and is recorded with its attachment.
    ''' </summary>
    <Fact>
    Public Sub MailsTheOrderWithItsAttachment()
        Dim Id = NewSell()
        ' NewMailTemplate creates an e-mail template titled Potvrzení. Its attachment is a
        ' document template that renders the order.
        Dim MailTemplate = NewMailTemplate()
        Try
            ' Odeslat... first shows a list of e-mail templates, where Potvrzení is picked. Then
            ' it shows a list of mails to send, confirmed with OK. The handler tells them apart by
            ' form type.
            WithGrid({Id}, Sub(Bar) Answer(Sub() Click(Bar, "Odeslat..."), Sub(Form) If TypeOf Form Is frmSelectListSpecification Then Pick(Form, "Potvrzení") Else Confirm(Form)))
            Using DB As New RalvaroContext
                Dim Mail = DB.Mail.Single(Function(x) x.SellId = Id)
                Assert.Equal({"jan@novak.cz", "Potvrzení objednávky"}, {Mail.Recipient, Mail.Subject})
                ' The attachment is named after the document template's OutputTitle, objednavka,
                ' plus the .pdf extension.
                Assert.Equal({"objednavka.pdf"}, DB.MailAttachment.Where(Function(x) x.MailId = Mail.Id).Select(Function(x) x.Name))
            End Using
        Finally
            Delete(Id)
            DeleteTemplate(MailTemplate)
        End Try
    End Sub

    ''' <summary>
    ''' An Excel template lists the sheet's columns; the XML export goes through the chosen XSLT.
    ''' Both save dialogs open in a folder of the test's own: Mono's dialog fails to draw the list of a
    ''' crowded folder such as the temp folder, and the failure, unhandled, closes every window.
    ''' </summary>
    <Fact>
    Public Sub ExportsXlsAndXml()
        Dim Id = NewSell()
        ' A GUID-named folder of the test's own, as the summary above explains. The "N" format
        ' gives 32 hex digits with no hyphens.
        Dim Folder = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "ralvaro-sell-tests-" & Guid.NewGuid().ToString("N"))).FullName
        Dim Xls = IO.Path.Combine(Folder, "export.xlsx"), Xml = IO.Path.Combine(Folder, "export.xml")
        ' The current dialog path is saved here, and the dialog folder once it is changed, so
        ' Finally can restore both. PreviousDialogFolder stays Nothing if the test fails before it
        ' is set.
        Dim Previous = TestDatabase.Settings.FileDialogPath, PreviousDialogFolder As String = Nothing
        Dim Templates As New List(Of Integer)
        Try
            Using DB As New RalvaroContext
                ' An Excel template is a JSON list of columns. Each entry maps a sheet heading
                ' (Name) to a view column (Source) with a width, so this sheet gets Číslo from id
                ' and Cena from price.
                Templates.Add(Insert(DB, "INSERT INTO template (Scope, Title, Content, HasDateRange) VALUES ('sell', @p0, @p1, 0)", "Excel", "[{""Name"":""Číslo"",""Source"":""id"",""Width"":70},{""Name"":""Cena"",""Source"":""price"",""Width"":90}]"))
                ' The XSLT reads the exported XML as ralvaro/sell elements with an id and
                ' items/item/title. It turns each order into an order element holding its item
                ' title.
                Templates.Add(Insert(DB, "INSERT INTO template (Scope, Title, Content, HasDateRange) VALUES ('sell', @p0, @p1, 0)", "Seznam", "<xsl:stylesheet version=""1.0"" xmlns:xsl=""http://www.w3.org/1999/XSL/Transform""><xsl:template match=""/""><orders><xsl:for-each select=""ralvaro/sell""><order id=""{id}""><xsl:value-of select=""items/item/title"" /></order></xsl:for-each></orders></xsl:template></xsl:stylesheet>"))
                ' A row in template_xslt with the same Id marks template 2 as an XSLT template for
                ' the XML export.
                DB.Database.ExecuteSqlCommand("INSERT INTO template_xslt (Id) VALUES (@p0)", Templates(1))
            End Using
            ' The test's folder is also set as the dialogs' starting folder. The value returned,
            ' the previous folder, is what Finally passes back to restore it.
            PreviousDialogFolder = TestDatabase.OpenFileDialogsIn(Folder)
            TestDatabase.Settings.FileDialogPath = Folder
            WithGrid({Id}, Sub(Bar)
                               ' XLS... first lists the Excel templates, where Excel is picked. It
                               ' then opens the save dialog, answered with the target path.
                               Answer(Sub() Click(Bar, "XLS..."), Sub(Form) If TypeOf Form Is frmSelectListSpecification Then Pick(Form, "Excel") Else SaveAs(Form, Xls))
                               Answer(Sub() Click(Bar, "XML..."), Sub(Form)
                                                                      ' The XML export's options dialog is where the
                                                                      ' transform is turned on. Any other window here is
                                                                      ' the save dialog.
                                                                      If TypeOf Form Is frmSelectXml Then
                                                                          DirectCast(Form.Controls.Find("ckbTransform", True).First(), CheckBox).Checked = True
                                                                          Form.DialogResult = DialogResult.OK
                                                                      Else
                                                                          SaveAs(Form, Xml)
                                                                      End If
                                                                  End Sub)
                           End Sub)
            Using Workbook As New ClosedXML.Excel.XLWorkbook(Xls)
                Dim Sheet = Workbook.Worksheet(1)
                ' Row 1 holds the template's headings and row 2 the one order: its Id and its
                ' price of 1210 from NewSell.
                Assert.Equal({"Číslo", "Cena", Id.ToString(), "1210"}, {Sheet.Cell(1, 1).GetString(), Sheet.Cell(1, 2).GetString(), Sheet.Cell(2, 1).GetString(), Sheet.Cell(2, 2).GetString()})
            End Using
            ' The file contains the transformed output, not the raw export, which shows the
            ' checked transform was applied.
            Assert.Contains($"<orders><order id=""{Id}"">Kolo</order></orders>", IO.File.ReadAllText(Xml))
        Finally
            Delete(Id)
            For Each Row In Templates
                DeleteTemplate(Row)
            Next
            ' The folder is deleted before the settings are restored, with recursion so the
            ' exported files go with it.
            IO.Directory.Delete(Folder, True)
            TestDatabase.Settings.FileDialogPath = Previous
            TestDatabase.OpenFileDialogsIn(PreviousDialogFolder)
        End Try
    End Sub

    ''' <summary>
    ''' A sell action that mails: the order gets the mail, sent through the SMTP sink.
    ''' </summary>
    <Fact>
    Public Sub RunsAnActionThatSendsAMail()
        Dim Id = NewSell()
        Dim MailTemplate = NewMailTemplate()
        Dim Action As Integer
        Try
            Using DB As New RalvaroContext
                ' Insert returns the new rule's auto-increment Id. The action row below reuses it
                ' as its own Id, which is how an action and its rule pair up in these tables.
                Action = Insert(DB, "INSERT INTO sell_action_rule (HasInvoiceWithPrefixId) VALUES (NULL)")
                ' The action changes the status to 2 and sends the mail template. It creates no
                ' invoice, cash payment or parcel.
                DB.Database.ExecuteSqlCommand("INSERT INTO sell_action (Id, Automatic, CreateInvoiceCashPayment, ChangeStatusId, CreateParcel, SendMailTemplateId) VALUES (@p0, 0, 0, 2, 0, @p1)", Action, MailTemplate)
                ' The cache row lists the order as waiting for this action.
                DB.Database.ExecuteSqlCommand("INSERT INTO cache_sell_action (ActionRuleId, SellId) VALUES (@p0, @p1)", Action, Id)
                ' The handler runs the action on the order. A window titled Varování is closed if
                ' it appears, so the run is not blocked.
                Answer(Sub() Call New Platform.Automation.SellActionCommandHandler(DB).Execute(New Dictionary(Of SellAction, IEnumerable(Of Sell)) From {{DB.SellAction.Find(Action), {DB.Sell.Find(Id)}}}), Sub(Form) If Form.Text = "Varování" Then Form.Close())
            End Using
            Using DB As New RalvaroContext
                Assert.Equal("Potvrzení objednávky", DB.Mail.Single(Function(x) x.SellId = Id).Subject)
                ' The action's ChangeStatusId of 2 is applied together with the mail.
                Assert.Equal(2S, DB.Sell.Find(Id).IdStatus)
            End Using
        Finally
            Using DB As New RalvaroContext
                ' The action row is deleted before its rule.
                DB.Database.ExecuteSqlCommand("DELETE FROM sell_action WHERE Id = @p0; DELETE FROM sell_action_rule WHERE ActionId = @p0", Action)
            End Using
            Delete(Id)
            DeleteTemplate(MailTemplate)
        End Try
    End Sub

    ''' <summary>
    ''' The waiting actions are listed under their titles, one that prints an invoice without
    ''' creating one too.
    ''' </summary>
    <Fact>
    Public Sub ListsAnActionThatPrintsWithoutCreatingAnInvoice()
        Dim Id = NewSell()
        Dim Action As Integer
        Try
            Using DB As New RalvaroContext
                Action = Insert(DB, "INSERT INTO sell_action_rule (HasInvoiceWithPrefixId) VALUES (NULL)")
                ' The action prints an invoice with the lowest-Id invoice document template but
                ' has CreateInvoiceCashPayment 0, the case whose group title the test checks.
                DB.Database.ExecuteSqlCommand("INSERT INTO sell_action (Id, Automatic, CreateInvoiceCashPayment, ChangeStatusId, CreateParcel, PrintInvoiceTemplateId) VALUES (@p0, 0, 0, 2, 0, (SELECT MIN(Id) FROM document_template WHERE Scope = 'invoice'))", Action)
                Dim Groups As New List(Of String)
                Answer(Of SellActionForm)(Sub() Call New SellActionFormController(DB).ShowDialog(), Sub(Form)
                                                                                                          ' The action form groups the waiting actions in
                                                                                                          ' ActionListView. Each group header is an action's
                                                                                                          ' title.
                                                                                                          Groups.AddRange(DirectCast(Form.Controls.Find("ActionListView", True).Single(), ListView).Groups.Cast(Of ListViewGroup).Select(Function(x) x.Header))
                                                                                                          Form.Close()
                                                                                                      End Sub)
                ' The header joins the status change to status 2, Potvrzená, with the invoice
                ' print. It reads "vytisknout fakturu" and does not mention creating one.
                Assert.Contains("Změnit stav na Potvrzená a vytisknout fakturu.", Groups)
            End Using
        Finally
            Using DB As New RalvaroContext
                ' Unlike the test above, this one inserts no cache row itself, so the cache is
                ' cleared by rule Id in case the form filled it.
                DB.Database.ExecuteSqlCommand("DELETE FROM sell_action WHERE Id = @p0; DELETE FROM sell_action_rule WHERE ActionId = @p0; DELETE FROM cache_sell_action WHERE ActionRuleId = @p0", Action)
            End Using
            Delete(Id)
        End Try
    End Sub

    ''' <summary>
    ''' Orders without a common next status cannot change status together; the grid says so and
    ''' leaves both as they are.
    ''' </summary>
    <Fact>
    Public Sub RefusesAStatusChangeWithoutACommonStatus()
        Dim Ids = {NewSell(), NewSell()}
        Try
            Using DB As New RalvaroContext
                ' The second order is moved to status 5, while the first stays at status 1 from
                ' the factory, so the two have no next status in common.
                DB.Database.ExecuteSqlCommand("UPDATE sell SET IdStatus = 5 WHERE Id = @p0", Ids(1))
            End Using
            Dim Shown As New List(Of String)
            WithGrid(Ids, Sub(Bar) Answer(Sub() Click(Bar, "Stav"), Sub(Form)
                                                                         ' Every window raised is recorded by title and
                                                                         ' closed. Only one, the not-found message, should
                                                                         ' appear.
                                                                         Shown.Add(Form.Text)
                                                                         Form.Close()
                                                                     End Sub))
            Using DB As New RalvaroContext
                Assert.Equal({"Stav nenalezen"}, Shown)
                ' Neither order changes status.
                Assert.Equal({1S, 5S}, Ids.Select(Function(x) DB.Sell.Find(x).IdStatus))
            End Using
        Finally
            Delete(Ids(0))
            Delete(Ids(1))
        End Try
    End Sub

    ''' <summary>
    ''' Per item: the stock covers it, the stock with the ongoing buys covers it, or neither.
    ''' </summary>
    <Fact>
    Public Sub ShowsTheAvailabilityOfEachItem()
        Dim Id, Product As Integer
        Using DB As New RalvaroContext
            ' A product made by the factory is saved first so its Id exists for the buy items
            ' below.
            Dim NewProduct = New Factories.ProductFactory().Create(DB)
            DB.Product.Add(NewProduct)
            DB.SaveChanges()
            Product = NewProduct.Id
            ' Two buys, with status 2 and then status 1, each bring 2 pieces of the product. The
            ' expected list treats the first as stock and the second as ongoing.
            For Each Status In {2, 1}
                Dim Buy = Insert(DB, "INSERT INTO buy (IdStatus, DateCreated) VALUES (@p0, NOW())", Status)
                DB.Database.ExecuteSqlCommand("INSERT INTO buy_item (IdBuy, IdProduct, Title, Price, Quantity, Date, Sequence) VALUES (@p0, @p1, 'Kolo', 100, 2, NOW(), 1)", Buy, Product)
            Next
            Dim Sell = New Factories.SellFactory().Create(DB)
            ' Traced against the two buys, quantity 2 fits within the 2 pieces of stock, 4 within
            ' the 2 + 2 of stock plus the ongoing buy, and 5 within neither. That gives the three
            ' expected availability texts in order.
            For Each Quantity As Short In {2, 4, 5}
                Dim Item = DB.SellItem.Create()
                ' Load fills the item from the product row, as the item grid does for a product.
                Item.Load("product", DB.Product.Find(Product), DB)
                Item.QuantityWithoutUnit = Quantity
                Sell.ItemCollection.Add(Item)
            Next
            DB.Sell.Add(Sell)
            DB.SaveChanges()
            Id = Sell.Id
        End Using
        Try
            Dim Shown As List(Of String) = Nothing
            Using DB As New RalvaroContext
                Answer(Sub() Call New SellFormController(DB).ShowDialog(DB.Sell.Find(Id)), Sub(Form)
                                                                                             ' Availability is read from the form's view model,
                                                                                             ' so it is the value computed when the order opens.
                                                                                             Shown = DirectCast(Form, SellForm).ViewModel.ItemCollection.Select(Function(x) x.Availability).ToList()
                                                                                             Form.Close()
                                                                                         End Sub)
            End Using
            Assert.Equal({"Skladem", "Objednáno", "Objednat"}, Shown)
        Finally
            Delete(Id)
            Using DB As New RalvaroContext
                ' The buys are found through their buy_item rows and deleted before the product,
                ' because the subquery needs those rows.
                DB.Database.ExecuteSqlCommand("DELETE FROM buy WHERE Id IN (SELECT IdBuy FROM buy_item WHERE IdProduct = @p0); DELETE FROM product WHERE Id = @p0", Product)
            End Using
        End Try
    End Sub

    ''' <summary>
    ''' An item of a product kept by serial numbers opens in the unit dialog; the unit picked there
    ''' from the stock is saved with the item in place of a piece without a serial number.
    ''' </summary>
    <Fact>
    Public Sub SavesAUnitItemWithItsUnits()
        Dim Id = NewSell()
        Dim Product As Integer
        Using DB As New RalvaroContext
            Dim NewProduct = New Factories.ProductFactory().Create(DB)
            ' AllowUnit makes the product one kept by serial numbers, which sends its items to the
            ' unit dialog.
            NewProduct.AllowUnit = True
            DB.Product.Add(NewProduct)
            DB.SaveChanges()
            Product = NewProduct.Id
            ' One serial-number unit, SN-1, exists for the product.
            Dim Unit = Insert(DB, "INSERT INTO product_unit (Value, Grade, ProductId) VALUES ('SN-1', 0, @p0)", Product)
            ' It is put in stock through a buy item with no buy and quantity 0, linked to the unit
            ' in buy_item_unit. The stock then holds the serial unit and no pieces without one.
            Dim BuyItem = Insert(DB, "INSERT INTO buy_item (IdProduct, Title, Price, Quantity, Date, Sequence) VALUES (@p0, 'Kolo', 100, 0, NOW(), 1)", Product)
            DB.Database.ExecuteSqlCommand("INSERT INTO buy_item_unit (BuyItemId, ProductUnitId) VALUES (@p0, @p1)", BuyItem, Unit)
        End Using
        Try
            Using DB As New RalvaroContext
                Dim Item = New Factories.SellItemFactory().Create(DB.Product.Find(Product), DB)
                ' The handler answers each window by type: it drives the unit dialog, accepts the
                ' unit picker, and closes anything else.
                Answer(Sub() Call New SellItemFormController(DB).Show(Item, SellItemFormController.SourceType.Sell), Sub(Form)
                                                                                                                   If TypeOf Form Is Forms.Sell.ItemFormWithUnit Then
                                                                                                                       ' After the tick: the pick of the unit is a window of its own.
                                                                                                                       Form.BeginInvoke(Sub()
                                                                                                                                            ' The add button opens the unit picker, which the
                                                                                                                                            ' SelectBasicForm branch accepts. OK then closes the
                                                                                                                                            ' unit dialog with the picked unit.
                                                                                                                                            DirectCast(Form, Forms.Sell.ItemFormWithUnit).SerialPanel.AddButton.PerformClick()
                                                                                                                                            DirectCast(Form, Forms.Sell.ItemFormWithUnit).tsbOK.PerformClick()
                                                                                                                                        End Sub)
                                                                                                                   ElseIf TypeOf Form Is SelectBasicForm Then
                                                                                                                       DirectCast(Form, SelectBasicForm).tsbOK.PerformClick()
                                                                                                                   Else
                                                                                                                       Form.Close()
                                                                                                                   End If
                                                                                                               End Sub)
                ' The item is added to the order and saved in the same context that filled it.
                DB.Sell.Find(Id).ItemCollection.Add(Item)
                DB.SaveChanges()
            End Using
            Using DB As New RalvaroContext
                ' GetValueOrDefault turns a missing product link into 0, so items without a
                ' product never match.
                Dim Saved = DB.Sell.Find(Id).ItemCollection.Single(Function(x) x.IdProduct.GetValueOrDefault() = Product)
                Assert.Equal({"SN-1"}, Saved.UnitCollection.Select(Function(x) x.ProductUnit.Value))
                ' The picked unit replaces a piece, so the count of pieces without a serial number
                ' stays 0.
                Assert.Equal(0S, Saved.QuantityWithoutUnit)
            End Using
        Finally
            Delete(Id)
            Using DB As New RalvaroContext
                ' The buy item is deleted before the unit and the product it refers to.
                DB.Database.ExecuteSqlCommand("DELETE FROM buy_item WHERE IdProduct = @p0; DELETE FROM product_unit WHERE ProductId = @p0; DELETE FROM product WHERE Id = @p0", Product)
            End Using
        End Try
    End Sub

    ''' <summary>
    ''' A double-click on the item grid of an order without items has no row to open: it throws
    ''' nothing.
    ''' </summary>
    <Fact>
    Public Sub ADoubleClickOnTheEmptyItemGridOpensNothing()
        Dim Id As Integer
        Using DB As New RalvaroContext
            ' The order is saved with no items at all, so the item grid has no rows.
            Dim Sell = New Factories.SellFactory().Create(DB)
            DB.Sell.Add(Sell)
            DB.SaveChanges()
            Id = Sell.Id
        End Using
        Try
            Dim Failure As Exception = Nothing
            Using DB As New RalvaroContext
                Answer(Of SellForm)(Sub() Call New SellFormController(DB).ShowDialog(DB.Sell.Find(Id)), Sub(Form)
                                                                                                          Try
                                                                                                              ' The protected OnDoubleClick raises DoubleClick as the mouse does.
                                                                                                              GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Form.ItemBGV, {EventArgs.Empty})
                                                                                                          Catch ex As Reflection.TargetInvocationException
                                                                                                              Failure = ex.InnerException
                                                                                                          End Try
                                                                                                          Form.Close()
                                                                                                      End Sub)
            End Using
            ' Nothing thrown means the double-click on an empty grid was ignored.
            Assert.Null(Failure)
        Finally
            Delete(Id)
        End Try
    End Sub

    ''' <summary>
    ''' Items taken over from a purchase show in the item grid at once, and the price with them.
    ''' </summary>
    <Fact>
    Public Sub ItemsAddedFromAPurchaseShowInTheGrid()
        Dim Id, Buy As Integer
        Using DB As New RalvaroContext
            Dim Sell = New Factories.SellFactory().Create(DB)
            DB.Sell.Add(Sell)
            DB.SaveChanges()
            Id = Sell.Id
            ' A buy of status 1 with one item, 2 pieces at 100 each, and no product.
            Buy = Insert(DB, "INSERT INTO buy (IdStatus, DateCreated) VALUES (1, NOW())")
            DB.Database.ExecuteSqlCommand("INSERT INTO buy_item (IdBuy, Title, Price, Quantity, Date, Sequence) VALUES (@p0, 'Kolo', 100, 2, NOW(), 1)", Buy)
        End Using
        Try
            Dim Rows As Integer, Price As String = Nothing
            Using DB As New RalvaroContext
                Answer(Of SellForm)(Sub() Call New SellFormController(DB).ShowDialog(DB.Sell.Find(Id)), Sub(Form)
                                                                                                          ' The add-from-buy button opens a pick list of buys.
                                                                                                          ' The row whose Id is the new buy is made current,
                                                                                                          ' since the grid may show other buys too.
                                                                                                          Answer(Of SelectForm)(AddressOf Form.AddBuyButton.PerformClick, Sub(Pick)
                                                                                                                                                                            Dim Grid = Pick.DataGridControl.GridView
                                                                                                                                                                            Grid.CurrentCell = Grid.Rows.Cast(Of DataGridViewRow)().Single(Function(x) CInt(x.Cells("Id").Value) = Buy).Cells(0)
                                                                                                                                                                            Pick.tsbOK.PerformClick()
                                                                                                                                                                        End Sub)
                                                                                                          ' Rows and price are read while the order form is
                                                                                                          ' still open, so the check covers the display before
                                                                                                          ' any save or reload.
                                                                                                          Rows = Form.ItemBGV.Rows.Count
                                                                                                          Price = Form.lblPrice.Text
                                                                                                          Form.Close()
                                                                                                      End Sub)
            End Using
            Assert.Equal(1, Rows)
            ' One row for the buy item, and a price of 2 × 100 = 200, formatted as currency with
            ' two decimals in the current culture as the label shows it.
            Assert.Equal(200D.ToString("C2"), Price)
        Finally
            Delete(Id)
            Using DB As New RalvaroContext
                ' The buy is deleted after the order that took over its items.
                DB.Database.ExecuteSqlCommand("DELETE FROM buy WHERE Id = @p0", Buy)
            End Using
        End Try
    End Sub

    Private Shared Function NewSell(Optional Title As String = "Kolo") As Integer
        Using DB As New RalvaroContext
            Dim Sell = New Factories.SellFactory().Create(DB)
            Sell.Email = "jan@novak.cz"
            Dim Item = DB.SellItem.Create()
            Item.Title = Title
            Item.Price = 1210
            Sell.ItemCollection.Add(Item)
            DB.Sell.Add(Sell)
            DB.SaveChanges()
            Return Sell.Id
        End Using
    End Function

    ''' <summary>
    ''' Clicks the form's add button and fills the item dialog that opens.
    ''' </summary>
    Private Shared Sub AddItem(Button As ToolStripItem, Title As String, Price As Decimal, Optional Rate As Byte? = Nothing)
        ' The dialog's controls are filled and validated, then confirmed with OK.
        Answer(Of Forms.Sell.ItemForm)(AddressOf Button.PerformClick, Sub(ItemForm)
                                                                          ItemForm.TitleTextBox.Text = Title
                                                                          ' The rate combo is set only when a rate is given,
                                                                          ' so Nothing keeps the dialog's default rate.
                                                                          If Rate.HasValue Then DirectCast(ItemForm.Controls.Find("RateComboBox", True).First(), ComboBox).SelectedValue = Rate.Value
                                                                          ' PriceBox is typed As Object so Value is set
                                                                          ' late-bound, whatever the type of the price
                                                                          ' control.
                                                                          Dim PriceBox As Object = ItemForm.Controls.Find("PriceTextBox", True).First()
                                                                          PriceBox.Value = Price
                                                                          ' ValidateChildren runs validation on the typed
                                                                          ' values before OK reads them.
                                                                          ItemForm.ValidateChildren()
                                                                          ItemForm.tsbOK.PerformClick()
                                                                      End Sub)
    End Sub

    ''' <summary>
    ''' Runs Act with the order module's toolbar over a grid showing the orders Ids, all selected.
    ''' </summary>
    Private Shared Sub WithGrid(Ids As IEnumerable(Of Integer), Act As Action(Of ToolStrip))
        ' The grid is placed on a shown form, and Using disposes both the grid and the window once
        ' Act returns.
        Using Window As New Form, Grid As New DataGridControl With {.Dock = DockStyle.Fill}
            Window.Controls.Add(Grid)
            Window.Show()
            ' Search is turned off in the settings before Load, so the view loads without it.
            TestDatabase.Settings.SearchEnabled = False
            Dim Controller As New Controllers.ViewController(Grid, False)
            Dim Bar As ToolStrip = Nothing
            ' The toolbar arrives only through the Loaded event. Bar stays Nothing unless Load
            ' raises that event before Act runs.
            AddHandler Controller.Loaded, Sub(e) Bar = e.ToolBar
            Controller.Load("sell")
            ' The ids are joined into an IN list: for {3, 4} the constraint reads "Id IN (3,4)".
            ' The callers always pass at least one id.
            Controller.AddConstraint(New Constraint($"Id IN ({String.Join(",", Ids)})"))
            Controller.NavigateFirst()
            ' The first row is made current, then every row is selected, so the toolbar commands
            ' act on all the given orders.
            Grid.GridView.SelectAll()
            Act(Bar)
        End Using
    End Sub

    ''' <summary>
    ''' Confirms a list of new rows (invoices, mails) with its OK button.
    ''' </summary>
    Private Shared Sub Confirm(Form As Form)
        ' Searches every toolbar on the form for the first item whose text is exactly OK. First
        ' throws if there is none.
        All(Form).OfType(Of ToolStrip).SelectMany(Function(x) x.Items.Cast(Of ToolStripItem)).First(Function(x) x.Text = "OK").PerformClick()
    End Sub

    Private Shared Sub Pick(Form As Form, Title As String)
        Dim List = DirectCast(Form.Controls.Find("lbItems", True).First(), ListBox)
        ' Each list item's Title is read by CallByName, so any item type with a Title property
        ' works. First throws if no item has that title.
        List.SelectedItem = List.Items.Cast(Of Object).First(Function(x) CallByName(x, "Title", CallType.Get) = Title)
        Form.DialogResult = DialogResult.OK
    End Sub

    Private Shared Function Insert(DB As RalvaroContext, Sql As String, ParamArray Values As Object()) As Integer
        DB.Database.Connection.Open()
        DB.Database.ExecuteSqlCommand(Sql, Values)
        ' LAST_INSERT_ID is kept per connection in MySQL. The connection is therefore held open
        ' across the insert and this query, so both run on the same one, and the Long read is
        ' narrowed to the returned Integer.
        Insert = DB.Database.SqlQuery(Of Long)("SELECT CAST(LAST_INSERT_ID() AS SIGNED)").Single()
        DB.Database.Connection.Close()
    End Function

    ''' <summary>
    ''' An e-mail template whose attachment is the order rendered by a document template.
    ''' </summary>
    Private Shared Function NewMailTemplate() As Integer
        Using DB As New RalvaroContext
            ' The document template renders a page with the order's id. Its OutputTitle,
            ' objednavka, names the attachment.
            Dim Document = Insert(DB, "INSERT INTO document_template (Scope, Title, OutputTitle, Content, Collated, Sequence, Copies, Version, IsCollection, HasDateRange, Enabled) VALUES ('sell', 'Objednávka', 'objednavka', @p0, 0, 0, 1, 2, 0, 0, 1)",
                                  "<page size=""2100,2970"" fontsize=""10""><text position=""100,100"" value=""Objednávka [id]"" /></page>")
            Dim Id = Insert(DB, "INSERT INTO template (Scope, Title, Content, HasDateRange) VALUES ('sell', 'Potvrzení', 'Dobrý den, posíláme objednávku [id].', 0)")
            ' template_email extends the template row that shares its Id, adding the subject, a
            ' plain-text body (HTML 0) and the document template used as the attachment.
            DB.Database.ExecuteSqlCommand("INSERT INTO template_email (Id, Subject, HTML, Sequence, AttachmentTemplate) VALUES (@p0, 'Potvrzení objednávky', 0, 0, @p1)", Id, Document)
            Return Id
        End Using
    End Function

    Private Shared Sub DeleteTemplate(Id As Integer)
        Using DB As New RalvaroContext
            ' The document template is deleted first, because its subquery reads template_email,
            ' whose row is removed next. template_xslt is cleared too, so the same cleanup serves
            ' the XSLT template.
            DB.Database.ExecuteSqlCommand("DELETE FROM document_template WHERE Id IN (SELECT AttachmentTemplate FROM template_email WHERE Id = @p0); DELETE FROM template_email WHERE Id = @p0; DELETE FROM template_xslt WHERE Id = @p0; DELETE FROM template WHERE Id = @p0", Id)
        End Using
    End Sub

    Private Shared Sub Delete(Id As Integer)
        Using DB As New RalvaroContext
            ' The order's mails and invoices are removed before the order. Invoices already
            ' unlinked from it, with IdOrder cleared, are not matched and need deleting by their
            ' own key.
            DB.Database.ExecuteSqlCommand("DELETE FROM mail WHERE SellId = @p0; DELETE FROM invoice WHERE IdOrder = @p0; DELETE FROM sell WHERE Id = @p0", Id)
        End Using
    End Sub

End Class
