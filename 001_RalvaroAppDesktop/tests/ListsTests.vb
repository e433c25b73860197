Imports System.Drawing.Printing
Imports Ralvaro.App.Desktop
Imports Ralvaro.App.Desktop.Controllers.Form
Imports Ralvaro.Platform.Database

''' <summary>
''' Related lists, notifications, the welcome's example data, the e-shop XML import, printing and
''' mail.
''' </summary>
Public Class ListsTests

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so every test first points the
    ''' program at the test database through TestDatabase.Use.
    ''' </summary>
    Public Sub New()
        TestDatabase.Use()
    End Sub

    ''' <summary>
    ''' Returns the display text of one column for every row of the window's grid. The grid control
    ''' must be named Grid, and exactly one such control may exist anywhere in the window's nested
    ''' controls, or Single throws. FormattedValue is what the user sees, so dates come back in the
    ''' grid's own format rather than as Date values.
    ''' </summary>
    Private Shared Function GridRows(Window As Form, Column As String) As List(Of String)
        Dim Grid = DirectCast(Window.Controls.Find("Grid", True).Single(), DataGridView)
        Return Grid.Rows.Cast(Of DataGridViewRow).Select(Function(x) CStr(x.Cells(Column).FormattedValue)).ToList()
    End Function

    ''' <summary>
    ''' A sell of the test's own with an e-mail address; RemoveSells removes it with its mails.
    ''' </summary>
    Private Shared Function NewSell(DB As RalvaroContext, Identifier As String) As Sell
        ' The same parameter fills both Email and Identifier, so the row is found again by that
        ' value on the next line. Because callers pass identifiers that start with test-,
        ' RemoveSells' LIKE pattern later matches it.
        DB.Database.ExecuteSqlCommand("INSERT INTO sell (DateCreated, DateChanged, IdStatus, IdPayment, DeliveryTypeId, Email, Identifier) VALUES (CURDATE(), NOW(), 1, 1, 1, @p0, @p0)", Identifier & "@example.cz")
        ' The insert goes around the entity set, so the entity is read back through the context to
        ' give the caller a tracked Sell with its generated Id.
        Return DB.Sell.Single(Function(x) x.Identifier = Identifier & "@example.cz")
    End Function

    ''' <summary>
    ''' Removes every sell whose identifier starts with test-, so it also clears rows from earlier
    ''' runs and sells renamed to test-xml by the import cleanup.
    ''' </summary>
    Private Shared Sub RemoveSells(DB As RalvaroContext)
        ' Mails go first, while the join to their sell can still find them; once the sells are
        ' gone, the mails could no longer be matched by identifier.
        DB.Database.ExecuteSqlCommand("DELETE m FROM mail m JOIN sell s ON s.Id = m.SellId WHERE s.Identifier LIKE 'test-%'")
        DB.Database.ExecuteSqlCommand("DELETE FROM sell WHERE Identifier LIKE 'test-%'")
    End Sub

    ''' <summary>
    ''' The mails the SMTP sink (stubs/start) received whose text holds Text.
    ''' </summary>
    Private Shared Function ReceivedMails(Text As String) As IEnumerable(Of String)
        ' The sink's folder comes from RALVARO_STUBS_STATE, else a ralvaro-stubs folder under the
        ' temp path; received messages are read from its mail/new subfolder.
        Dim Folder = IO.Path.Combine(If(Environment.GetEnvironmentVariable("RALVARO_STUBS_STATE"), IO.Path.Combine(IO.Path.GetTempPath(), "ralvaro-stubs")), "mail", "new")
        ' Each file is read whole and matched by substring; ToList reads the folder once, so
        ' counting the result does not read the files again.
        Return IO.Directory.GetFiles(Folder).Select(Function(x) IO.File.ReadAllText(x)).Where(Function(x) x.Contains(Text)).ToList()
    End Function

    ''' <summary>
    ''' Only the notifications from LastNotificationDate on are listed; the date then moves on, so
    ''' the next look lists none of them.
    ''' </summary>
    <Fact>
    Public Sub NotificationsSinceTheLastLookAreShown()
        Using DB As New RalvaroContext
            ' With the date set between the two inserted notifications, 1.6.2019 falls before it
            ' and 1.6.2021 after it.
            TestDatabase.Settings.LastNotificationDate = New Date(2020, 1, 1)
            ' The messages '' and 'x' mark these rows so the Finally block can delete exactly
            ' them.
            DB.Database.ExecuteSqlCommand("INSERT INTO notification (Date, Type, Message) VALUES (@p0, 'Synchronization', ''), (@p1, 'Sell.Action', 'x')", New Date(2019, 6, 1), New Date(2021, 6, 1))
            Try
                Dim Shown As New List(Of String)
                ' CloseWindows runs the dialog and passes its window to the callback, which
                ' records the Date column before the window is closed.
                TestDatabase.CloseWindows(Function() New NotificationCollectionFormController(DB).ShowDialog(), Sub(Window) Shown.AddRange(GridRows(Window, "Date")))
                Assert.Contains("1.6.2021", Shown)
                Assert.DoesNotContain("1.6.2019", Shown)

                Shown.Clear()
                ' The second look relies on the first one having moved LastNotificationDate past
                ' 1.6.2021, so that notification is no longer listed.
                TestDatabase.CloseWindows(Function() New NotificationCollectionFormController(DB).ShowDialog(), Sub(Window) Shown.AddRange(GridRows(Window, "Date")))
                Assert.DoesNotContain("1.6.2021", Shown)
            Finally
                DB.Database.ExecuteSqlCommand("DELETE FROM notification WHERE Message IN ('', 'x')")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' A double-click on a sell action notification whose log names an action deleted since (no
    ''' action has its id) lists the completed actions without it.
    ''' </summary>
    <Fact>
    Public Sub ANotificationOfADeletedActionOpens()
        Using DB As New RalvaroContext
            ' A date one minute back makes the notification inserted with NOW() below count as
            ' new, so it is listed.
            TestDatabase.Settings.LastNotificationDate = Date.Now.AddMinutes(-1)
            ' One above the highest existing action id names an action that does not exist; for an
            ' empty table COALESCE yields 0, giving 1, and a maximum of 41 gives 42.
            Dim Action = DB.Database.SqlQuery(Of Integer)("SELECT COALESCE(MAX(Id), 0) + 1 FROM sell_action").Single()
            ' The log row names the missing action id; its Content value is taken as it stands.
            DB.Database.ExecuteSqlCommand("INSERT INTO log (Type, Content) VALUES (0, @p0)", Action & ":1")
            Dim Log = DB.Database.SqlQuery(Of Integer)("SELECT MAX(Id) FROM log").Single()
            ' The notification points at that log row through LogId, which is how the double-click
            ' reaches the missing action.
            DB.Database.ExecuteSqlCommand("INSERT INTO notification (Date, Type, Message) VALUES (NOW(), 'Sell.Action', @p0)", $"<SellAction><LogId>{Log}</LogId></SellAction>")
            Try
                Dim Failure As Exception = Nothing, Shown As New List(Of String)
                TestDatabase.CloseWindows(Function() New NotificationCollectionFormController(DB).ShowDialog(), Sub(Window)
                                                                                                                  Dim Grid = DirectCast(Window.Controls.Find("Grid", True).Single(), DataGridView)
                                                                                                                  ' A double-click needs a current cell. The first
                                                                                                                  ' visible cell of row 0 is used because hidden
                                                                                                                  ' columns cannot hold the current cell.
                                                                                                                  Grid.CurrentCell = Grid.Rows(0).Cells.Cast(Of DataGridViewCell).First(Function(x) x.Visible)
                                                                                                                  ' The inner CloseWindows covers the windows the
                                                                                                                  ' double-click opens; its result is compared below
                                                                                                                  ' with the single name SellActionForm.
                                                                                                                  Shown.AddRange(TestDatabase.CloseWindows(Sub()
                                                                                                                                                               Try
                                                                                                                                                                   ' The protected OnCellMouseDoubleClick raises the event as the mouse does.
                                                                                                                                                                   GetType(DataGridView).GetMethod("OnCellMouseDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Grid, {New DataGridViewCellMouseEventArgs(Grid.CurrentCell.ColumnIndex, 0, 1, 1, New MouseEventArgs(MouseButtons.Left, 2, 1, 1, 0))})
                                                                                                                                                               Catch ex As Reflection.TargetInvocationException
                                                                                                                                                                   ' Reflection wraps whatever the handler throws in
                                                                                                                                                                   ' TargetInvocationException. The inner exception is
                                                                                                                                                                   ' kept so that the assertion after the window closes
                                                                                                                                                                   ' reports the real failure.
                                                                                                                                                                   Failure = ex.InnerException
                                                                                                                                                               End Try
                                                                                                                                                           End Sub))
                                                                                                              End Sub)
                Assert.Null(Failure)
                Assert.Equal({"SellActionForm"}, Shown)
            Finally
                ' Notification and log rows are removed by their exact message and id, leaving
                ' other rows alone.
                DB.Database.ExecuteSqlCommand("DELETE FROM notification WHERE Message = @p0; DELETE FROM log WHERE Id = @p1", $"<SellAction><LogId>{Log}</LogId></SellAction>", Log)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub MailGoesThroughSmtpAndIsRecorded()
        Using DB As New RalvaroContext
            Try
                Dim Sell = NewSell(DB, "test-mail")
                ' A fresh GUID in the subject lets ReceivedMails find this run's message only,
                ' even if the sink's folder still holds mails from earlier runs.
                Dim Subject = "Potvrzeni " & Guid.NewGuid().ToString()
                Platform.Messaging.EmailHelper.SendByTemplate(Sell.Email, Sell, New Ralvaro.Model.TemplateEmail With {.Subject = Subject, .Content = "Objednavka prijata."}, DB)
                ' SaveChanges writes the mail record that SendByTemplate added to the context, so
                ' the query on the Mail set below can find it.
                DB.SaveChanges()

                ' Exactly one message in the sink must carry the subject: the mail was sent once,
                ' through SMTP.
                Assert.Single(ReceivedMails(Subject))
                Assert.Equal(Subject, DB.Mail.Single(Function(x) x.SellId = Sell.Id).Subject)
            Finally
                RemoveSells(DB)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The order's mail list (Emaily k objednávce) shows each mail's own date.
    ''' </summary>
    <Fact>
    Public Sub OrdersMailListShowsTheMailsDate()
        Using DB As New RalvaroContext
            Try
                Dim Sell = NewSell(DB, "test-maildate")
                ' The mail's date is fixed at 15 March 2020 10:30, far from the sell's CURDATE
                ' creation date, so the list cannot pass by showing the sell's date.
                DB.Database.ExecuteSqlCommand("INSERT INTO mail (SellId, Recipient, Subject, Body, IsHtml, Date) VALUES (@p0, @p1, 'Potvrzeni', '', 0, @p2)", Sell.Id, Sell.Email, New Date(2020, 3, 15, 10, 30, 0))
                Dim Shown As New List(Of String)
                TestDatabase.CloseWindows(Sub() Call New Controllers.Form.Collection.Interim.Sell.MailCollectionFormController(DB).ShowDialog(Sell), Sub(Window) Shown.AddRange(GridRows(Window, "Date")))
                ' StartsWith leaves room for a time shown after the date.
                Assert.StartsWith("15.3.2020", Shown.Single())
            Finally
                RemoveSells(DB)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Sending to several sells lists one mail a sell for review (a related list); OK sends them
    ''' and records each under its sell.
    ''' </summary>
    <Fact>
    Public Sub ReviewedMailListIsSentAndSaved()
        Using DB As New RalvaroContext
            Try
                Dim Sells = {NewSell(DB, "test-list1"), NewSell(DB, "test-list2")}
                Dim Subject = "Seznam " & Guid.NewGuid().ToString()
                Dim Listed As New List(Of String)
                TestDatabase.CloseWindows(Sub()
                                              Using Handler As New Platform.Messaging.SellMailHandler(DB)
                                                  ' Execute opens the review list for the sells; the
                                                  ' callback below sees it before any mail is sent.
                                                  Handler.Execute(Sells, New Ralvaro.Model.TemplateEmail With {.Subject = Subject, .Content = "Text"})
                                              End Using
                                          End Sub,
                                          Sub(Window)
                                              ' The Recipient column is recorded first, because OK
                                              ' closes the list.
                                              Listed.AddRange(GridRows(Window, "Recipient"))
                                              ' OK is looked up on the toolbars of the top panel
                                              ' of the window's single ToolStripContainer;
                                              ' clicking it sends the listed mails.
                                              Window.Controls.OfType(Of ToolStripContainer).Single().TopToolStripPanel.Controls.OfType(Of ToolStrip).SelectMany(Function(x) x.Items.OfType(Of ToolStripButton)).Single(Function(x) x.Text = "OK").PerformClick()
                                          End Sub)
                ' Saving after the window has closed writes the Mail rows that the handler added
                ' for each sell.
                DB.SaveChanges()

                ' Both sides are sorted, so the check holds whatever order the list shows the rows
                ' in.
                Assert.Equal(Sells.Select(Function(x) x.Email).OrderBy(Function(x) x), Listed.OrderBy(Function(x) x))
                Assert.Equal(2, ReceivedMails(Subject).Count())
                Assert.Equal(2, DB.Mail.Count(Function(x) x.Subject = Subject))
            Finally
                RemoveSells(DB)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Zákazníci ▸ Přidat zásilku for two customers: the new parcel removed from the list is not saved.
    ''' </summary>
    <Fact>
    Public Sub NewParcelRemovedFromTheListIsNotSaved()
        ' NewCustomers returns ids in the order of the surnames, so Ids(0) is the customer whose
        ' row is removed and Ids(1) the one kept.
        Dim Ids = NewCustomers("TestVyjmuty", "TestPonechany")
        Try
            ' No inspection is needed here, so Nothing is passed for Inspect.
            RemoveFromCustomersList(Ids, "&Přidat zásilku", "Surname", "TestVyjmuty", Nothing)
            Using DB As New RalvaroContext
                ' Only the kept customer may own a parcel; a parcel for Ids(0) would mean the
                ' removed row was saved anyway.
                Assert.Equal({Ids(1)}, DB.Parcel.Where(Function(x) Ids.Contains(x.IdCustomer.Value)).Select(Function(x) x.IdCustomer.Value).ToList())
            End Using
        Finally
            RemoveCustomers(Ids)
        End Try
    End Sub

    ''' <summary>
    ''' Zákazníci ▸ Vytvořit objednávky for two customers: the order removed leaves the list, the
    ''' other is saved.
    ''' </summary>
    <Fact>
    Public Sub SellRemovedFromTheListLeavesIt()
        Dim Ids = NewCustomers("TestVyjmuty", "TestPonechany")
        Dim Listed As New List(Of String)
        Try
            ' In the order list the Customer column shows the surname, so the same value picks out
            ' the row to remove; Listed records what remains before OK.
            RemoveFromCustomersList(Ids, "&Vytvořit objednávky", "Customer", "TestVyjmuty", Sub(List) Listed.AddRange(GridRows(List, "Customer")))
            Assert.Equal({"TestPonechany"}, Listed)
            Using DB As New RalvaroContext
                Assert.Equal({Ids(1)}, DB.Sell.Where(Function(x) Ids.Contains(x.IdCustomer.Value)).Select(Function(x) x.IdCustomer.Value).ToList())
            End Using
        Finally
            RemoveCustomers(Ids)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the customers' Menu over them; in the list it opens, the row whose Column shows Value is
    ''' removed (Smazat, Ano), Inspect looks at the list, then OK.
    ''' </summary>
    Private Shared Sub RemoveFromCustomersList(Ids As Integer(), Menu As String, Column As String, Value As String, Inspect As Action(Of Form))
        ' Window and Grid are disposed when the Using block ends, so the main list does not
        ' outlive the test.
        Using Window As New Form, Grid As New DataGridControl With {.Dock = DockStyle.Fill}
            ' The filter limits the customers list to the test's own customers, and ListOf selects
            ' all of them, so the menu acts on both.
            Dim ToolBar = Dialogs.ListOf("customer", $"Id IN ({String.Join(",", Ids)})", Window, Grid)
            ' The menu opens a modal list; Answer hands that window to the callback, which drives
            ' it while it is shown.
            Dialogs.Answer(Sub() Dialogs.Click(ToolBar, Menu), Sub(List)
                                                                      Dim Rows = DirectCast(List.Controls.Find("Grid", True).Single(), DataGridView)
                                                                      ' Single requires exactly one row showing Value in
                                                                      ' Column, and that row's cell becomes current so
                                                                      ' Smazat acts on it.
                                                                      Rows.CurrentCell = Rows.Rows.Cast(Of DataGridViewRow).Single(Function(x) CStr(x.Cells(Column).FormattedValue) = Value).Cells(Column)
                                                                      ' Smazat asks for confirmation; the nested Answer
                                                                      ' replies Yes to that question window.
                                                                      Dialogs.Answer(AddressOf Dialogs.Item(List, "Smazat").PerformClick, Sub(Question) Question.DialogResult = DialogResult.Yes)
                                                                      Inspect?.Invoke(List)
                                                                      ' OK closes the list and saves what is left in it.
                                                                      Dialogs.Item(List, "OK").PerformClick()
                                                                  End Sub)
        End Using
    End Sub

    Private Shared Function NewCustomers(ParamArray Surnames As String()) As Integer()
        Using DB As New RalvaroContext
            ' ToList creates the customers once. Without it the deferred Select would build new
            ' objects on every enumeration, and the surnames set below would be lost.
            Dim Customers = Surnames.Select(Function(x) New Factories.CustomerFactory().Create(DB)).ToList()
            For i = 0 To Surnames.Length - 1
                ' Both InvSurname and PostSurname take the given surname; which of them a list
                ' shows is left to the list.
                Customers(i).InvSurname = Surnames(i)
                Customers(i).PostSurname = Surnames(i)
            Next
            DB.Customer.AddRange(Customers)
            DB.SaveChanges()
            ' Ids are read after SaveChanges, once the database has assigned them.
            Return Customers.Select(Function(x) x.Id).ToArray()
        End Using
    End Function

    Private Shared Sub RemoveCustomers(Ids As Integer())
        Using DB As New RalvaroContext
            ' Parcels and sells that point at the customers are deleted before the customers
            ' themselves. Only Ids(0) and Ids(1) are removed, which matches the two customers each
            ' caller creates.
            DB.Database.ExecuteSqlCommand("DELETE FROM parcel WHERE IdCustomer IN (@p0, @p1); DELETE FROM sell WHERE IdCustomer IN (@p0, @p1); DELETE FROM customer WHERE Id IN (@p0, @p1)", Ids(0), Ids(1))
        End Using
    End Sub

    <Fact>
    Public Sub WelcomeExampleDataLoads()
        Using DB As New RalvaroContext
            Try
                ' The checks below read the example data right after Execute, using a separate
                ' context opened before the task ran.
                WinFormToolkit.TaskRunner.Execute(New Tasks.Database.LoadExampleTask(Database.SettingProvider.GetSetting()))

                Dim Sell = DB.Sell.Single(Function(x) x.Identifier = "VZOR-O1")
                Assert.Equal("Vzorová", Sell.Customer.InvSurname)
                Assert.Equal({"Čajová konvice 1 l", "Hrnek keramický 0,3 l"}, Sell.ItemCollection.Where(Function(x) x.Product IsNot Nothing).Select(Function(x) x.Product.GetTitle()).OrderBy(Function(x) x))
                ' The VZOR-N1 buy's item quantities must add up to 44.
                Assert.Equal(44, DB.Buy.Single(Function(x) x.Identifier = "VZOR-N1").ItemCollection.Sum(Function(x) x.Quantity))
            Finally
                ' The example data is removed children first: sell and buy items before their
                ' documents, product titles and prices before products, and customers matched by
                ' the three e-mail values the example uses.
                DB.Database.ExecuteSqlCommand("DELETE i FROM sell_item i JOIN sell s ON s.Id = i.IdSell WHERE s.Identifier LIKE 'VZOR-%'; DELETE FROM sell WHERE Identifier LIKE 'VZOR-%';" &
                    " DELETE i FROM buy_item i JOIN buy b ON b.Id = i.IdBuy WHERE b.Identifier = 'VZOR-N1'; DELETE FROM buy WHERE Identifier = 'VZOR-N1';" &
                    " DELETE t FROM product_title t JOIN product p ON p.Id = t.IdProduct WHERE p.Code LIKE 'VZ-%'; DELETE c FROM product_price c JOIN product p ON p.Id = c.IdProduct WHERE p.Code LIKE 'VZ-%';" &
                    " DELETE FROM product WHERE Code LIKE 'VZ-%'; DELETE FROM customer WHERE Email IN ('keramika@example.cz', 'jana.vzorova@example.cz', 'petr.ukazka@example.cz')")
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub XmlImportCreatesTwoOrdersOfTheCustomer()
        Dim Path = IO.Path.GetTempFileName()
        ' The file holds one address with code TESTXML and two issued documents whose firma refers
        ' to code:TESTXML, so both orders must end up with the same imported customer.
        IO.File.WriteAllText(Path, "<winstrom><adresar><id>1</id><kod>TESTXML</kod><faJmenoFirmy>Firma XML</faJmenoFirmy><faUlice>Ulice 1</faUlice><faMesto>Praha</faMesto><faPsc>110 00</faPsc>" &
            "<nazev>Firma XML</nazev><ulice>Ulice 1</ulice><mesto>Praha</mesto><psc>11000</psc><tel>123</tel><email>xml@example.cz</email></adresar>" &
            "<faktura-vydana><cisObj>TESTXML-1</cisObj><firma>code:TESTXML</firma><faktura-vydana-polozka><nazev>Kolo</nazev><mnozMj>2</mnozMj><cenaMj>1500</cenaMj></faktura-vydana-polozka></faktura-vydana>" &
            "<faktura-vydana><cisObj>TESTXML-2</cisObj><firma>code:TESTXML</firma><faktura-vydana-polozka><nazev>Zvonek</nazev><mnozMj>1</mnozMj><cenaMj>89</cenaMj></faktura-vydana-polozka></faktura-vydana></winstrom>")
        Dim Task As New Tasks.Shop.Xml.ImportTask
        Dim Summary As String = Nothing
        ' The handler fills in the file name and answers OK, so the task reads the file without
        ' showing a dialog.
        AddHandler Task.FileDialogRequest, Sub(Sender, Dialog)
                                               Dialog.FileName = Path
                                               Sender.SetResponse(DialogResult.OK)
                                           End Sub
        ' The message box text is kept instead of being shown; it is the summary checked below.
        AddHandler Task.MessageBoxRequest, Sub(Sender, Request) Summary = Request.Message
        Using DB As New RalvaroContext
            Try
                Task.Run()

                Assert.Contains("Nové objednávky: 2", Summary)
                ' The order mappings whose ids start with TESTXML- lead to their sells. The query
                ' is run with ToList before the in-memory cast to Sell.
                Dim Orders = DB.IntegrationXmlOrder.Where(Function(x) x.Id.StartsWith("TESTXML-")).Select(Function(x) x.Sell).ToList().Cast(Of Sell).ToList()
                Assert.Equal({"Kolo", "Zvonek"}, Orders.SelectMany(Function(x) x.ItemCollection).Select(Function(x) x.Title).OrderBy(Function(x) x))
                Assert.All(Orders, Sub(x) Assert.Equal("Firma XML", x.Customer.InvCompany))
            Finally
                ' Items go first. The UPDATE renames the imported sells to test-xml so RemoveSells
                ' deletes them, which needs the mapping rows, so those are deleted only after the
                ' UPDATE.
                DB.Database.ExecuteSqlCommand("DELETE i FROM sell_item i JOIN integration_xml_order o ON o.IdOrder = i.IdSell WHERE o.Id LIKE 'TESTXML-%';" &
                    " UPDATE sell s JOIN integration_xml_order o ON o.IdOrder = s.Id SET s.Identifier = 'test-xml' WHERE o.Id LIKE 'TESTXML-%'; DELETE FROM integration_xml_order WHERE Id LIKE 'TESTXML-%'")
                RemoveSells(DB)
                ' The customer mapping and the imported customer are removed last, after the sells
                ' that may point at that customer.
                DB.Database.ExecuteSqlCommand("DELETE FROM integration_xml_customer WHERE Id = 'TESTXML'; DELETE FROM customer WHERE Email = 'xml@example.cz'")
                IO.File.Delete(Path)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' On a Czech system (decimal comma) an item price with decimals, written in the XML with a
    ''' dot, keeps its value.
    ''' </summary>
    <Fact>
    Public Sub XmlImportKeepsADecimalPriceOnACzechSystem()
        Dim Culture = Threading.Thread.CurrentThread.CurrentCulture
        ' Under cs-CZ the decimal separator is a comma, so a price written with a dot shows
        ' whether the import parses it independently of culture.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("cs-CZ")
        Try
            ImportXml("TESTXML-3", "<mnozMj>1</mnozMj><cenaMj>1500.50</cenaMj>",
                      Sub(DB, Task)
                          Task.Run()

                          Dim Order = DB.IntegrationXmlOrder.Where(Function(x) x.Id = "TESTXML-3").Select(Function(x) x.Sell).ToList().Cast(Of Sell).Single()
                          ' 1500.50 must come back as 1500.5. A culture-bound parse could read the
                          ' dot differently or fail.
                          Assert.Equal(1500.5D, Order.ItemCollection.Single().Price)
                      End Sub)
        Finally
            ' The saved culture is restored in Finally, so later tests on this thread keep the
            ' original formatting.
            Threading.Thread.CurrentThread.CurrentCulture = Culture
        End Try
    End Sub

    ''' <summary>
    ''' An item quantity written with decimals, as a whole number ("2.0"), imports as that number.
    ''' </summary>
    <Fact>
    Public Sub XmlImportReadsAWholeQuantityWrittenWithDecimals()
        ImportXml("TESTXML-4", "<mnozMj>2.0</mnozMj><cenaMj>1500</cenaMj>",
                  Sub(DB, Task)
                      Task.Run()

                      Dim Order = DB.IntegrationXmlOrder.Where(Function(x) x.Id = "TESTXML-4").Select(Function(x) x.Sell).ToList().Cast(Of Sell).Single()
                      ' The quantity text 2.0 must arrive as the Short value 2.
                      Assert.Equal(2S, Order.ItemCollection.Single().QuantityWithoutUnit)
                  End Sub)
    End Sub

    ''' <summary>
    ''' An item quantity with a fraction ("1.5") cannot be held by the whole-number quantity: the
    ''' import stops with its error and saves nothing, instead of saving the item with quantity 0.
    ''' </summary>
    <Fact>
    Public Sub XmlImportOfAFractionalQuantityStopsAndSavesNothing()
        ImportXml("TESTXML-5", "<mnozMj>1.5</mnozMj><cenaMj>1500</cenaMj>",
                  Sub(DB, Task)
                      ' Assert.Throws matches the exact type Exception, so the task is expected to
                      ' raise a plain Exception that wraps an OverflowException.
                      Assert.IsType(Of OverflowException)(Assert.Throws(Of Exception)(Sub() Task.Run()).InnerException)

                      ' No mapping row for TESTXML-5 means the import saved nothing for that
                      ' order.
                      Assert.False(DB.IntegrationXmlOrder.Any(Function(x) x.Id = "TESTXML-5"))
                  End Sub)
    End Sub

    ''' <summary>
    ''' Writes an XML file holding order Id of customer TESTXML with one item "Kolo" of the given
    ''' quantity and price elements, hands Check an import task whose file dialog picks that file,
    ''' and removes the imported order and the file afterwards.
    ''' </summary>
    Private Shared Sub ImportXml(Id As String, Values As String, Check As Action(Of RalvaroContext, Tasks.Shop.Xml.ImportTask))
        Dim Path = IO.Path.GetTempFileName()
        ' The file holds only the order; the customer code TESTXML is referred to but not defined
        ' here.
        IO.File.WriteAllText(Path, $"<winstrom><faktura-vydana><cisObj>{Id}</cisObj><firma>code:TESTXML</firma><faktura-vydana-polozka><nazev>Kolo</nazev>{Values}</faktura-vydana-polozka></faktura-vydana></winstrom>")
        Dim Task As New Tasks.Shop.Xml.ImportTask
        AddHandler Task.FileDialogRequest, Sub(Sender, Dialog)
                                               Dialog.FileName = Path
                                               Sender.SetResponse(DialogResult.OK)
                                           End Sub
        Using DB As New RalvaroContext
            Try
                ' Check decides whether and how Task.Run is called, so one helper serves both the
                ' successful and the failing imports.
                Check(DB, Task)
            Finally
                ' This is the same cleanup as the two-order import, limited to the one order id
                ' passed in.
                DB.Database.ExecuteSqlCommand("DELETE i FROM sell_item i JOIN integration_xml_order o ON o.IdOrder = i.IdSell WHERE o.Id = @p0;" &
                    " UPDATE sell s JOIN integration_xml_order o ON o.IdOrder = s.Id SET s.Identifier = 'test-xml' WHERE o.Id = @p0; DELETE FROM integration_xml_order WHERE Id = @p0", Id)
                RemoveSells(DB)
                ' GetTempFileName created the file on disk, so it is deleted here as well.
                IO.File.Delete(Path)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Runs Print, accepting any print dialog it opens, and gives the text of the PDF that the PDF
    ''' printer of CUPS (printer-driver-cups-pdf: queue "PDF", the default, its files in
    ''' RALVARO_PDF_DIR, else ~/PDF) wrote for it.
    ''' </summary>
    Private Shared Function PrintedText(Print As Action) As String
        Dim Folder = If(Environment.GetEnvironmentVariable("RALVARO_PDF_DIR"), IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF"))
        ' Listing the PDFs already present lets the new file be found by difference, whatever its
        ' name.
        Dim Before = If(IO.Directory.Exists(Folder), IO.Directory.GetFiles(Folder, "*.pdf"), {})
        ' Every window the print opens is answered OK, print dialogs included.
        TestDatabase.CloseWindows(Print, Sub(Window) Window.DialogResult = DialogResult.OK)

        Dim Pdf As String = Nothing
        ' The folder is polled up to 100 times at 200 ms, about 20 seconds, for a PDF that was not
        ' there before.
        For Attempt = 1 To 100
            Pdf = If(IO.Directory.Exists(Folder), IO.Directory.GetFiles(Folder, "*.pdf").Except(Before).FirstOrDefault(), Nothing)
            If Pdf IsNot Nothing Then Exit For
            Threading.Thread.Sleep(200)
        Next
        ' A further 500 ms pause comes before reading, since a file can appear before it is
        ' complete.
        Threading.Thread.Sleep(500)
        ' With - as output, pdftotext writes the text to standard output, which is read to the
        ' end. No -layout is passed, so the text keeps pdftotext's default order.
        Using Process = Diagnostics.Process.Start(New ProcessStartInfo("pdftotext", """" & Pdf & """ -") With {.RedirectStandardOutput = True, .UseShellExecute = False})
            Return Process.StandardOutput.ReadToEnd()
        End Using
    End Function

    ''' <summary>
    ''' The page holds the template's resolved text.
    ''' </summary>
    <Fact>
    Public Sub TemplatePrintsToThePdfPrinter()
        Using DB As New RalvaroContext
            Try
                Dim Sell = NewSell(DB, "test-print")
                ' Version 2 content is a page with one text element whose [id] is filled from the
                ' sell, so the printed line must carry the sell's Id.
                Dim Template As New DocumentTemplate With {.Version = 2, .Title = "Tisk", .Content = "<page size=""827,1169"" fontsize=""12""><text position=""100,100"" value=""Tisk objednavky [id]"" /></page>"}
                Dim Document As New PrintDocument With {.DocumentName = "ralvaro-test"}
                ' The document is sent to the queue named PDF.
                Document.PrinterSettings.PrinterName = "PDF"

                Assert.Contains("Tisk objednavky " & Sell.Id, PrintedText(Sub() Call New Platform.Drawing.PrintingHandler(DB).Execute(Document, {Sell}, Template)))
            Finally
                RemoveSells(DB)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Templates before version 2 (0: text blocks, 1: the older XML) go to the legacy printer and
    ''' its print dialog.
    ''' </summary>
    <Theory>
    <InlineData(0, "[general]" & vbCrLf & "size=12" & vbCrLf & vbCrLf & "[id]" & vbCrLf & "sufix= objednavky" & vbCrLf & "left=100" & vbCrLf & "top=100" & vbCrLf & vbCrLf)>
    <InlineData(1, "<page scope=""sell"" size=""827,1169""><text position=""100,100"" size=""400,30"" value=""[id] objednavky"" /></page>")>
    Public Sub LegacyTemplatePrintsToThePdfPrinter(Version As Short, Content As String)
        Using DB As New RalvaroContext
            Try
                Dim Sell = NewSell(DB, "test-legacy")
                ' Both versions go through PrintingController; each template places [id] before
                ' objednavky, so the checked text is the same.
                Dim Template As New DocumentTemplate With {.Version = Version, .Scope = "sell", .Title = "Tisk", .OutputTitle = "", .Copies = 1, .Content = Content}

                Assert.Contains(Sell.Id & " objednavky", PrintedText(Sub() Call New Platform.Drawing.PrintingController(DB).Execute(Sell, Template)))
            Finally
                RemoveSells(DB)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' A textrepeat in a legacy (version 1) template prints each related object of the item: here the
    ''' claims of a claim bulk, their numbers set in bold by a font element.
    ''' </summary>
    <Fact>
    Public Sub LegacyTextRepeatPrintsEachRelatedObjectInsideAFont()
        ' Both claims must appear, whether or not the separator and the bold font element are kept
        ' in the extracted text.
        Dim Text = PrintedBulk("<textrepeat source=""items"" separator="", ""><font style=""bold"">[identifier]</font></textrepeat>")
        Assert.Contains("R-1", Text)
        Assert.Contains("R-2", Text)
    End Sub

    ''' <summary>
    ''' A textrepeat without a separator prints its related objects one after another.
    ''' </summary>
    <Fact>
    Public Sub LegacyTextRepeatWithoutSeparatorPrints()
        Dim Text = PrintedBulk("<textrepeat source=""items"">[identifier] </textrepeat>")
        Assert.Contains("R-1", Text)
        Assert.Contains("R-2", Text)
    End Sub

    ''' <summary>
    ''' Prints a claim bulk H-1 with the claims R-1 and R-2 through a legacy template whose one text
    ''' area holds Content.
    ''' </summary>
    Private Shared Function PrintedBulk(Content As String) As String
        ' The bulk and its claims exist only in memory; nothing is saved, so there is nothing to
        ' remove afterwards.
        Dim Bulk As New CustomerServisBulk With {.Identifier = "H-1"}
        Bulk.CustomerServisCollection.Add(New CustomerServis With {.Identifier = "R-1"})
        Bulk.CustomerServisCollection.Add(New CustomerServis With {.Identifier = "R-2"})
        Dim Template As New DocumentTemplate With {.Version = 1, .Scope = "servis_customer_bulk", .Title = "Tisk", .OutputTitle = "", .Copies = 1,
            .Content = "<page scope=""servis_customer_bulk"" size=""827,1169""><textarea position=""100,100"" size=""600,300"">Reklamace " & Content & "</textarea></page>"}
        Using DB As New RalvaroContext
            ' The context is open only while printing, and the in-memory bulk is not added to it.
            Return PrintedText(Sub() Call New Platform.Drawing.PrintingController(DB).Execute(Bulk, Template))
        End Using
    End Function

    ''' <summary>
    ''' A grid's list print (Tisk seznamu): the header and the rows as they stand.
    ''' </summary>
    <Fact>
    Public Sub GridListPrintsToThePdfPrinter()
        ' A single column with one row gives a known header text, Cislo, and a known cell text,
        ' Radek seznamu.
        Dim Grid As New DataGridView
        Grid.Columns.Add("Id", "Cislo")
        Grid.Rows.Add("Radek seznamu")

        ' DataGrid prints the grid under the given title; its print dialog is answered OK by
        ' PrintedText.
        Dim Text = PrintedText(Sub() Platform.Drawing.Legacy.LegacyPrintController.DataGrid(Grid, "Vypis objednavek"))
        Assert.Contains("Cislo", Text)
        Assert.Contains("Radek seznamu", Text)
    End Sub

End Class
