Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Ralvaro.App.Desktop
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.App.Desktop.Forms.Integration
Imports Ralvaro.Platform.Database
Imports Ralvaro.Platform.Integration.CzechPost

''' <summary>
''' Parcels: a parcel of two units for an order, the carriers' CSV files from the parcel grid,
''' the Czech Post submission against the stand-in (stubs/StandIns on a free port of its own).
''' </summary>
Public Class ParcelTests

    ''' <summary>
    ''' xUnit makes a new instance of the class for each test, so this setup runs before every test:
    ''' the test database is switched on and the thread culture is set.
    ''' </summary>
    Public Sub New()
        TestDatabase.Use()
        ' The expected CSV lines depend on the cs-CZ culture, which writes decimals with a comma.
        ' A weight of 3.5 kg therefore appears as "3,5" in the exported files.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("cs-CZ")
    End Sub

    <Fact>
    Public Sub CreatesAParcelOfTwoUnitsForAnOrder()
        ' The order's Id is kept outside the first context so a fresh context can find the order
        ' again and the Finally block can delete it.
        Dim SellId As Integer
        Using DB As New RalvaroContext
            Dim Sell = New Factories.SellFactory().Create(DB)
            Sell.InvName = "Jan"
            DB.Sell.Add(Sell)
            DB.SaveChanges()
            SellId = Sell.Id
        End Using
        ' The Finally block runs even when an assert fails, so the setting is switched back and
        ' the order's rows are removed in every case.
        Try
            ' SetSetting also clears the definition repository, so the form opened next reads the
            ' new value instead of the one held before.
            SetSetting("ParcelComposeEnabled", True)
            Using DB As New RalvaroContext
                Dim Sell = DB.Sell.Find(SellId)
                ' The create handler opens a ParcelForm for the order, and the lambda drives it.
                ' The new parcel only joins this context; nothing is stored until SaveChanges
                ' below.
                Answer(Of ParcelForm)(Sub() Call New Controllers.Collection.Entity.Sell.ParcelCreateHandler(DB).Create(Sell.ParcelCollection, Sell),
                                      Sub(Form)
                                          ' The first unit's weight is set on the form's own unit
                                          ' panel.
                                          SetWeight(Form.UnitPanel, 2)
                                          ' ValidateChildren raises validation on the child
                                          ' controls, so the weight set in the box is validated
                                          ' before the compose box is ticked.
                                          Form.ValidateChildren()
                                          Form.ComposeCheckBox.Checked = True
                                          ' AddUnitButton opens a ParcelUnitForm. Its second unit
                                          ' gets 3.5, and OK adds it to the parcel.
                                          Answer(Of ParcelUnitForm)(AddressOf Form.AddUnitButton.PerformClick, Sub(UnitForm)
                                                                                                               SetWeight(UnitForm.UnitPanel, 3.5D)
                                                                                                               UnitForm.ValidateChildren()
                                                                                                               UnitForm.tsbOK.PerformClick()
                                                                                                           End Sub)
                                          ' A unit added and removed again before saving is only dropped.
                                          Answer(Of ParcelUnitForm)(AddressOf Form.AddUnitButton.PerformClick, Sub(UnitForm) UnitForm.tsbOK.PerformClick())
                                          ' The unit added just above is removed before saving.
                                          ' The count of two that follows is the unit of 2 plus
                                          ' the unit of 3.5.
                                          Form.RemoveUnitButton.PerformClick()
                                          Assert.Equal(2, Form.UnitGridView.Rows.Count)
                                          Form.tsbOK.PerformClick()
                                      End Sub)
                ' Everything the form added is stored here, in a single save.
                DB.SaveChanges()
            End Using
            Using DB As New RalvaroContext
                ' Single also checks that exactly one parcel was made for the order.
                Dim Parcel = DB.Parcel.Single(Function(x) x.IdOrder = SellId)
                ' The parcel's name is taken from the order's InvName, which was set to "Jan"
                ' above.
                Assert.Equal({"Jan"}, {Parcel.Name})
                ' Ordering by Id follows the order of insertion, so the weights must come back as
                ' 2 and then 3.5.
                Assert.Equal({2D, 3.5D}, Parcel.Units.OrderBy(Function(x) x.Id).Select(Function(x) x.Weight))
            End Using
        Finally
            SetSetting("ParcelComposeEnabled", False)
            Using DB As New RalvaroContext
                ' Children are deleted before their parents: units, then the parcel, then the
                ' order. The one parameter @p0 serves all three statements.
                DB.Database.ExecuteSqlCommand("DELETE FROM parcel_unit WHERE IdParcel IN (SELECT Id FROM parcel WHERE IdOrder = @p0); DELETE FROM parcel WHERE IdOrder = @p0; DELETE FROM sell WHERE Id = @p0", SellId)
            End Using
        End Try
    End Sub

    ''' <summary>
    ''' A weight typed into the parcel card and confirmed by OK at once, the focus still in its box,
    ''' is the weight saved.
    ''' </summary>
    <Fact>
    Public Sub SavesTheWeightTypedJustBeforeOK()
        Dim Id = NewParcel()
        Try
            Using DB As New RalvaroContext
                ' Removing the 3.5 kg unit leaves the parcel with one unit. That unit is the one
                ' the card's first ValueTextBox edits, and the one Single reads below.
                DB.Database.ExecuteSqlCommand("DELETE FROM parcel_unit WHERE IdParcel = @p0 AND Weight = 3.5", Id)
            End Using
            ' The "&Opravit" command on the grid's toolbar opens the card of the selected parcel.
            WithGrid(Id, Sub(Bar) Answer(Of ParcelForm)(Sub() Click(Bar, "&Opravit"), Sub(Form)
                                                                                       Dim Box = Form.UnitPanel.Controls.Find("ValueTextBox", True).First()
                                                                                       ' The text is set while the box keeps the focus, and
                                                                                       ' no ValidateChildren call follows. The value stored
                                                                                       ' therefore depends on the OK click taking the
                                                                                       ' pending text.
                                                                                       Box.Focus()
                                                                                       Box.Text = "2500"
                                                                                       Form.tsbOK.PerformClick()
                                                                                   End Sub))
            Using DB As New RalvaroContext
                ' The unit keeps its unit of weight, so the raw Weight must now be 2500 rather
                ' than the 2000 it was created with.
                Assert.Equal(2500D, DB.Parcel.Find(Id).Units.Single().Weight)
            End Using
        Finally
            Delete(Id)
        End Try
    End Sub

    ''' <summary>
    ''' The parcel card prints its label through a parcel template to the PDF printer of CUPS (its
    ''' files in RALVARO_PDF_DIR, else ~/PDF).
    ''' </summary>
    <Fact>
    Public Sub PrintsTheLabelFromTheParcelCard()
        Dim Id = NewParcel()
        ' PDFs are looked for in the folder named by RALVARO_PDF_DIR or, when that is unset, in
        ' the PDF folder under the user's profile.
        Dim Folder = If(Environment.GetEnvironmentVariable("RALVARO_PDF_DIR"), Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF"))
        ' The PDFs already present are recorded, so that Except below picks out only the file this
        ' print creates.
        Dim Before = If(Directory.Exists(Folder), Directory.GetFiles(Folder, "*.pdf"), {})
        Using DB As New RalvaroContext
            ' The template's Title must match the caption of the print menu item clicked below.
            ' Its page has one text whose [id] must come out as the parcel's number, as the
            ' assertion checks.
            DB.Database.ExecuteSqlCommand("INSERT INTO document_template (Scope, Title, OutputTitle, Content, Collated, Sequence, Copies, Version, IsCollection, HasDateRange, Enabled) VALUES ('parcel', 'Štítek zásilky', '', @p0, 0, 0, 1, 2, 0, 0, 1)",
                                          "<page size=""1000,600"" fontsize=""12""><text position=""50,50"" value=""Zasilka [id]"" /></page>")
            Try
                ' The controller opens the parcel card as a dialog.
                Answer(Sub() Call New Controllers.Form.ParcelFormController(DB).ShowDialog(DB.Parcel.Find(Id)), Sub(Form)
                                                                                                                      Dim Card = DirectCast(Form, ParcelForm)
                                                                                                                      ' The label item is found in the Print drop-down by
                                                                                                                      ' its caption, and the print dialog it opens is
                                                                                                                      ' answered with OK.
                                                                                                                      Answer(AddressOf Card.tsbPrint.DropDownItems.Cast(Of ToolStripItem).Single(Function(x) x.Text = "Štítek zásilky").PerformClick, Sub(Dialog) Dialog.DialogResult = DialogResult.OK)
                                                                                                                      ' The card is then left through Cancel.
                                                                                                                      Card.tsbCancel.PerformClick()
                                                                                                                  End Sub)
                Dim Pdf As String = Nothing
                ' The loop polls for the new PDF up to 100 times at 200 ms, so it waits about 20
                ' seconds at most.
                For Attempt = 1 To 100
                    Pdf = If(Directory.Exists(Folder), Directory.GetFiles(Folder, "*.pdf").Except(Before).FirstOrDefault(), Nothing)
                    If Pdf IsNot Nothing Then Exit For
                    Threading.Thread.Sleep(200)
                Next
                ' The extra pause lets the printer finish the file before it is read.
                Threading.Thread.Sleep(500)
                ' pdftotext with "-" as its output writes the PDF's text to standard output, which
                ' is read in full and searched for the label text.
                Using Text = Diagnostics.Process.Start(New ProcessStartInfo("pdftotext", """" & Pdf & """ -") With {.RedirectStandardOutput = True, .UseShellExecute = False})
                    Assert.Contains("Zasilka " & Id, Text.StandardOutput.ReadToEnd())
                End Using
            Finally
                ' The template is found by scope and title, the same pair inserted above.
                DB.Database.ExecuteSqlCommand("DELETE FROM document_template WHERE Scope = 'parcel' AND Title = 'Štítek zásilky'")
                Delete(Id)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Each kind of the Czech Post file is a line per unit, PPL's a line per parcel ({0}: its number).
    ''' </summary>
    <Theory>
    <InlineData("Č&eská Pošta", "Doporučená zásilka", "Kola s.r.o.;Jan Novák;Dlouhá;12;11000;Praha;1000;1210;777123456;jan@novak.cz;2;2024001", "Kola s.r.o.;Jan Novák;Dlouhá;12;11000;Praha;1000;1210;777123456;jan@novak.cz;3,5;2024001")>
    <InlineData("Č&eská Pošta", "Do Ruky/Na Poštu", "Kola s.r.o.;Jan Novák;Dlouhá;12;11000;Praha;1000;1210;2024001;777123456;jan@novak.cz;2", "Kola s.r.o.;Jan Novák;Dlouhá;12;11000;Praha;1000;1210;2024001;777123456;jan@novak.cz;2")>
    <InlineData("Č&eská Pošta", "Nad 30 kg", "Kola s.r.o.;Jan Novák;Dlouhá;12;11000;Praha;1000;1210;2024001;777123456;jan@novak.cz;2;;;;;;;;2", "Kola s.r.o.;Jan Novák;Dlouhá;12;11000;Praha;1000;1210;2024001;777123456;jan@novak.cz;2;;;;;;;;3,5")>
    <InlineData("Č&eská Pošta", "Nad 50 kg", "Kola s.r.o.;Jan Novák;Dlouhá;12;11000;Praha;1000;1210;2024001;777123456;jan@novak.cz;2;;;;;;;;2;;;;;;;;;;30;20;10", "Kola s.r.o.;Jan Novák;Dlouhá;12;11000;Praha;1000;1210;2024001;777123456;jan@novak.cz;2;;;;;;;;3,5;;;;;;;;;;50;40;30")>
    <InlineData("&PPL", Nothing, "{0};Kola s.r.o.;Jan Novák;Dlouhá;12;Praha;11000;CZ;777123456;jan@novak.cz;2;5,5;1210;2024001")>
    Public Sub ExportsTheCarrierFile(Menu As String, Kind As String, ParamArray Lines As String())
        Dim Id = NewParcel()
        ' A folder of its own: the save dialog lists the folder it opens in.
        Dim Previous = TestDatabase.Settings.FileDialogPath, PreviousDialogFolder = TestDatabase.OpenFileDialogsIn(Nothing)
        ' The GUID's "N" format gives 32 hex digits with no hyphens, so each run gets a fresh,
        ' empty folder.
        TestDatabase.Settings.FileDialogPath = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "ralvaro-parcel-tests-" & Guid.NewGuid().ToString("N"))).FullName
        Dim File = Path.Combine(TestDatabase.Settings.FileDialogPath, "export.csv")
        Try
            ' A Czech Post item first shows a list to pick the file's kind, then the save dialog.
            ' The PPL item, whose Kind is Nothing, goes straight to the save dialog.
            WithGrid(Id, Sub(Bar) Answer(Sub() Click(Bar, Menu), Sub(Form)
                                                                      If TypeOf Form Is frmSelectListSpecification Then
                                                                          Dim List = DirectCast(Form.Controls.Find("lbItems", True).First(), ListBox)
                                                                          ' Each list item pairs an entry type with its
                                                                          ' caption, and the one whose caption equals Kind is
                                                                          ' selected.
                                                                          List.SelectedItem = List.Items.Cast(Of Tuple(Of Tasks.Export.Parcel.CzechPost.EntryType, String)).First(Function(x) x.Item2 = Kind)
                                                                          Form.DialogResult = DialogResult.OK
                                                                      Else
                                                                          ' Any window other than the list is the save dialog,
                                                                          ' which is pointed at the export file.
                                                                          SaveAs(Form, File)
                                                                      End If
                                                                  End Sub))
            ' The {0} in the PPL line becomes the parcel's Id, and the Czech Post lines have no
            ' placeholder. Czech Post writes one line per unit: 2000 g gives "2", 3.5 kg gives
            ' "3,5", and the sizes become 30;20;10 and 50;40;30 cm. PPL writes one line with the
            ' total weight, 2 + 3.5 = "5,5".
            Assert.Equal(Lines.Select(Function(x) String.Format(x, Id)), IO.File.ReadAllLines(File))
        Finally
            Delete(Id)
            ' The folder is deleted recursively, together with the exported file.
            Directory.Delete(Path.GetDirectoryName(File), True)
            TestDatabase.Settings.FileDialogPath = Previous
            TestDatabase.OpenFileDialogsIn(PreviousDialogFolder)
        End Try
    End Sub

    ''' <summary>
    ''' The parcel grid's online submission: the result lists the codes, which the units keep.
    ''' </summary>
    <Fact>
    Public Sub SubmitsToTheCzechPostAndKeepsTheCodes()
        Dim Id = NewParcel()
        ' Shown collects the codes the result window displays, read from column 2 of its grid.
        Dim Shown As New List(Of String)
        Try
            ' A count of 0 makes the StandIns host answer that the batch is finished at once.
            WithStandIn(0, Sub(Data)
                               WithGrid(Id, Sub(Bar) Answer(Sub() Click(Bar, "Po&dání Online"), Sub(Form)
                                                                                                   ' The command opens two windows in turn: the
                                                                                                   ' transaction window, which is confirmed as it
                                                                                                   ' stands, and the result window, whose codes are
                                                                                                   ' read.
                                                                                                   If TypeOf Form Is IntegrationCzechPostResultForm Then
                                                                                                       Dim Result = DirectCast(Form, IntegrationCzechPostResultForm)
                                                                                                       Shown.AddRange(Result.ResultGridView.Rows.Cast(Of DataGridViewRow).Select(Function(x) CStr(x.Cells(2).Value)))
                                                                                                       Result.tsbOK.PerformClick()
                                                                                                   ElseIf TypeOf Form Is IntegrationCzechPostTransactionForm Then
                                                                                                       DirectCast(Form, IntegrationCzechPostTransactionForm).tsbOK.PerformClick()
                                                                                                   End If
                                                                                               End Sub))
                               Using DB As New RalvaroContext
                                   Dim Parcel = DB.Parcel.Find(Id)
                                   ' Ordering by Id puts the codes in the units' creation order.
                                   Dim Codes = Parcel.Units.OrderBy(Function(x) x.Id).Select(Function(x) x.Code).ToList()
                                   ' The first code must be NP, nine digits and CZ.
                                   Assert.Matches("^NP\d{9}CZ$", Codes(0))
                                   ' The units' codes must equal every code the host recorded in
                                   ' czechpost.json. The JSON path Transactions.*.Codes.* gathers
                                   ' them across all transactions.
                                   Assert.Equal(Codes, Newtonsoft.Json.Linq.JObject.Parse(IO.File.ReadAllText(Path.Combine(Data, "czechpost.json"))).SelectTokens("Transactions.*.Codes.*").Select(Function(x) CStr(x)))
                                   ' The result window lists only the first unit's code, although
                                   ' every unit keeps one.
                                   Assert.Equal({Codes(0)}, Shown)
                                   ' Sending links the parcel to a submission row.
                                   Assert.NotNull(Parcel.IntegrationCzechPostParcel)
                               End Using
                           End Sub)
        Finally
            Delete(Id)
        End Try
    End Sub

    ''' <summary>
    ''' The transmission date chosen in the submission window (its only focusable control) is the
    ''' date the submission is recorded under.
    ''' </summary>
    <Fact>
    Public Sub SubmitsUnderTheChosenTransmissionDate()
        Dim Id = NewParcel()
        Dim Chosen As Date
        Try
            WithStandIn(0, Sub(Data)
                               WithGrid(Id, Sub(Bar) Answer(Sub() Click(Bar, "Po&dání Online"), Sub(Form)
                                                                                                   If TypeOf Form Is IntegrationCzechPostTransactionForm Then
                                                                                                       ' The window's direct controls must hold exactly one
                                                                                                       ' DateTimePicker, or Single throws.
                                                                                                       Dim Picker = Form.Controls.OfType(Of DateTimePicker)().Single()
                                                                                                       Picker.Focus()
                                                                                                       ' The date is moved seven days ahead of the picker's
                                                                                                       ' default, so a match below cannot come from that
                                                                                                       ' default.
                                                                                                       Picker.Value = Picker.Value.AddDays(7)
                                                                                                       ' Only the date part is kept, because the recorded
                                                                                                       ' transaction is compared by date alone.
                                                                                                       Chosen = Picker.Value.Date
                                                                                                       DirectCast(Form, IntegrationCzechPostTransactionForm).tsbOK.PerformClick()
                                                                                                   ElseIf TypeOf Form Is IntegrationCzechPostResultForm Then
                                                                                                       DirectCast(Form, IntegrationCzechPostResultForm).tsbOK.PerformClick()
                                                                                                   End If
                                                                                               End Sub))
                               Using DB As New RalvaroContext
                                   ' The transaction is reached through the parcel's submission
                                   ' row and its TransactionId.
                                   Assert.Equal(Chosen, DB.IntegrationCzechPostTransaction.Find(DB.Parcel.Find(Id).IntegrationCzechPostParcel.TransactionId).Date.Date)
                               End Using
                           End Sub)
        Finally
            Delete(Id)
        End Try
    End Sub

    ''' <summary>
    ''' While the Czech Post answers that the batch is unfinished, the submission asks again.
    ''' </summary>
    <Fact>
    Public Sub AsksAgainWhileTheProcessIsUnfinished()
        Dim Id = NewParcel()
        Try
            ' With a count of 2, the host answers twice that the batch is unfinished before it
            ' finishes.
            WithStandIn(2, Sub(Data)
                               Using DB As New RalvaroContext
                                   ' The handler is called without the grid. Result blocks until
                                   ' the asynchronous send ends, retries included.
                                   Dim Result = New CzechPostParcelSendHandler(DB).ExecuteAsync({DB.Parcel.Find(Id)}, Date.Today, True).Result
                                   Assert.Equal(CzechPostParcelSendResult.StatusType.Success, Result.Status)
                                   Assert.All(DB.Parcel.Find(Id).Units, Sub(x) Assert.NotEmpty(x.Code))
                               End Using
                               ' The host's data file records the two unfinished answers it gave.
                               Assert.Contains("""Unfinished"": 2", IO.File.ReadAllText(Path.Combine(Data, "czechpost.json")))
                           End Sub)
        Finally
            Delete(Id)
        End Try
    End Sub

    ''' <summary>
    ''' A parcel sent to the Czech Post goes from the grid with its submission row.
    ''' </summary>
    <Fact>
    Public Sub RemovesASentParcel()
        Dim Id = NewParcel()
        Try
            WithStandIn(0, Sub(Data)
                               Using DB As New RalvaroContext
                                   ' The parcel is sent first, so that a submission row exists for
                                   ' the delete to remove.
                                   Call New CzechPostParcelSendHandler(DB).ExecuteAsync({DB.Parcel.Find(Id)}, Date.Today, True).Wait()
                                   Assert.NotNull(DB.IntegrationCzechPostParcel.Find(Id))
                               End Using
                           End Sub)
            ' "&Smazat" deletes the selected parcel, and its confirmation window is answered Yes.
            WithGrid(Id, Sub(Bar) TestDatabase.CloseWindows(Sub() Click(Bar, "&Smazat"), Sub(Window) Window.DialogResult = DialogResult.Yes))
            Using DB As New RalvaroContext
                Assert.Null(DB.Parcel.Find(Id))
                ' The submission row shares the parcel's Id, and it must be gone as well.
                Assert.Null(DB.IntegrationCzechPostParcel.Find(Id))
            End Using
        Finally
            ' This delete also runs after a successful test, when it finds nothing to remove.
            Delete(Id)
        End Try
    End Sub

    ''' <summary>
    ''' A Czech Post parcel "Balík Na poštu" with cash on delivery and two units: 2000 g of
    ''' 30×20×10 cm and 3.5 kg of 0.5×0.4×0.3 m.
    ''' </summary>
    Private Shared Function NewParcel() As Integer
        Using DB As New RalvaroContext
            ' The carrier and type below are looked up by key in the test database.
            Dim Parcel = New Factories.ParcelFactory().Create(DB)
            With Parcel
                .Company = "Kola s.r.o." : .Name = "Jan" : .Surname = "Novák" : .Street = "Dlouhá 12" : .Zip = "11000" : .City = "Praha"
                .Phone = "777123456" : .Email = "jan@novak.cz" : .Price = 1000 : .Cash = 1210 : .Variab = "2024001"
                .ParcelCarrier = DB.ParcelCarrier.Find(CShort(1)) : .ParcelType = DB.ParcelType.Find(4)
            End With
            ' Each entry is an anonymous object giving one unit's weight, unit of weight, three
            ' sizes and unit of size.
            For Each Size In {New With {.Weight = 2000D, .Unit = Ralvaro.Model.WeightUnitType.Gram, .Size = {30D, 20D, 10D}, .SizeUnit = Ralvaro.Model.SizeUnitType.Centimeter},
                              New With {.Weight = 3.5D, .Unit = Ralvaro.Model.WeightUnitType.Kilogram, .Size = {0.5D, 0.4D, 0.3D}, .SizeUnit = Ralvaro.Model.SizeUnitType.Meter}}
                ' The sizes map in order to width, height and depth.
                Parcel.Units.Add(New ParcelUnit With {.Weight = Size.Weight, .WeightUnit = Size.Unit, .SizeWidth = Size.Size(0), .SizeHeight = Size.Size(1), .SizeDepth = Size.Size(2), .SizeUnit = Size.SizeUnit})
            Next
            DB.Parcel.Add(Parcel)
            DB.SaveChanges()
            ' The Id is filled in by SaveChanges, so it is read only after saving.
            Return Parcel.Id
        End Using
    End Function

    Private Shared Sub Delete(Id As Integer)
        Using DB As New RalvaroContext
            ' Rows that refer to the parcel are deleted before the parcel itself. Statements that
            ' match no row do nothing, so the sub can run after the parcel is already gone.
            DB.Database.ExecuteSqlCommand("DELETE FROM integration_czechpost_parcel WHERE Id = @p0; DELETE FROM parcel_unit WHERE IdParcel = @p0; DELETE FROM parcel WHERE Id = @p0", Id)
        End Using
    End Sub

    Private Shared Sub SetSetting(Name As String, Value As Object)
        Using DB As New RalvaroContext
            ' The column name is put into the SQL text, and only the value is a parameter. With no
            ' WHERE clause, every row of the setting table is changed.
            DB.Database.ExecuteSqlCommand($"UPDATE setting SET {Name} = @p0", Value)
        End Using
        ' The definition repository is cleared, so later reads do not use what it held before the
        ' change.
        Global.Ralvaro.App.Desktop.My.Application.DefinitionRepository.Clear()
    End Sub

    Private Shared Sub SetWeight(Panel As Forms.Parcel.UnitPanel, Value As Decimal)
        ' The Find is recursive and takes the first ValueTextBox in the panel. It sets the decimal
        ' Value directly rather than typing text.
        DirectCast(Panel.Controls.Find("ValueTextBox", True).First(), Controls.DecimalTextBox).Value = Value
    End Sub

    ''' <summary>
    ''' Runs Act with a Czech Post stand-in that answers Unfinished times that the batch is not
    ''' processed yet, the settings pointing at it; Act gets its data folder.
    ''' </summary>
    Private Shared Sub WithStandIn(Unfinished As Integer, Act As Action(Of String))
        ' Port 0 makes the system pick a free port. The listener is stopped straight away, leaving
        ' the port for the host to bind.
        Dim Listener As New TcpListener(IPAddress.Loopback, 0)
        Listener.Start()
        Dim Port = CType(Listener.LocalEndpoint, IPEndPoint).Port
        Listener.Stop()
        Dim Data = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "ralvaro-parcel-tests-" & Guid.NewGuid().ToString("N"))).FullName
        ' The host's path is resolved four folders up from the test's base directory.
        Dim Exe = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/StandIns/bin/Debug/StandIns.exe"))
        Dim Configuration As String
        Using DB As New RalvaroContext
            ' The first setting row's configuration is kept both to edit and to restore
            ' afterwards.
            Configuration = DB.Setting.First().IntegrationCzechPostConfiguration
        End Using
        Dim Moved = Newtonsoft.Json.Linq.JObject.Parse(Configuration)
        ' Only ServiceUrl is changed, pointing the integration at the local host. The rest of the
        ' JSON stays as it was.
        Moved("ServiceUrl") = $"http://127.0.0.1:{Port}/services/POLService/v1/"
        Using Host = Diagnostics.Process.Start(New ProcessStartInfo(Exe, $"Port={Port} ""DataFolder={Data}"" CzechPostUnfinished={Unfinished}") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Try
                ' The settings are switched before waiting, so the host is reachable by the time
                ' Act sends.
                SetSetting("IntegrationCzechPostConfiguration", Moved.ToString())
                ' The loop tries a TCP connection up to 100 times at 200 ms until the host
                ' accepts. Act runs even if every try fails.
                For Attempt = 1 To 100
                    Try
                        Using New TcpClient("127.0.0.1", Port)
                        End Using
                        Exit For
                    Catch e As SocketException
                        Threading.Thread.Sleep(200)
                    End Try
                Next
                Act(Data)
            Finally
                ' The original configuration is restored before the host is killed and its data
                ' folder deleted.
                SetSetting("IntegrationCzechPostConfiguration", Configuration)
                Host.Kill()
                Directory.Delete(Data, True)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Runs Act with the parcel module's toolbar over a grid showing the parcel, selected.
    ''' </summary>
    Private Shared Sub WithGrid(Id As Integer, Act As Action(Of ToolStrip))
        ' The Using block disposes both the window and the grid when Act returns.
        Using Window As New Form, Grid As New DataGridControl With {.Dock = DockStyle.Fill}
            Window.Controls.Add(Grid)
            Window.Show()
            TestDatabase.Settings.SearchEnabled = False
            Dim Controller As New Controllers.ViewController(Grid, False)
            Dim Bar As ToolStrip = Nothing
            ' The Loaded event hands over the module's toolbar, which is the only way Bar gets
            ' set.
            AddHandler Controller.Loaded, Sub(e) Bar = e.ToolBar
            ' The parcel module is loaded, narrowed to the one Id, and moved to its first row.
            Controller.Load("parcel")
            Controller.AddConstraint(New Constraint($"Id = {Id}"))
            Controller.NavigateFirst()
            ' The parcel's row is selected, so the toolbar's commands act on it.
            Grid.GridView.SelectAll()
            Act(Bar)
        End Using
    End Sub

End Class
