Imports System.Xml.Linq
Imports Ralvaro.App.Desktop
Imports Ralvaro.App.Desktop.Controllers.Entity
Imports Ralvaro.Platform.Database
Imports InvoiceType = Ralvaro.Model.InvoiceType

''' <summary>
''' Invoices: numbering per prefix, removal, the credit note, PDF and the two XML exports,
''' each through the controller or the invoice list's toolbar the program uses.
''' </summary>
Public Class InvoiceTests

    Public Sub New()
        TestDatabase.Use()
    End Sub

    ''' <summary>
    ''' A plain Add takes the first prefix's type; each type takes the next number of its own series,
    ''' and removing the invoice frees that number again.
    ''' </summary>
    <Fact>
    Public Sub EachTypeIsNumberedFromItsPrefixAndRemovalReleasesTheNumber()
        For Each Type As InvoiceType? In {Nothing, InvoiceType.Invoice, InvoiceType.Proforma, InvoiceType.Tax, InvoiceType.Credit}
            Dim Prefix As String, Expected As Integer
            Using DB As New RalvaroContext
                Prefix = If(Type.HasValue, DB.InvoicePrefix.Single(Function(x) x.Type = Type.Value).Id, DB.InvoicePrefix.First().Id)
                Expected = Ralvaro.Platform.InvoiceNumberHelper.ReserveIdentifier(Prefix, DB)
            End Using
            Dim Controller As New InvoiceCreateController(Nothing)
            Dim Key As Object() = Nothing
            AddHandler Controller.SelectRequest, Sub(PrimaryKey) Key = PrimaryKey

            Dialogs.Answer(Sub() If Type.HasValue Then Controller.Create(Type.Value) Else Controller.Create(),
                           Sub(Window) If TypeOf Window Is Forms.InvoiceForm Then Window.DialogResult = DialogResult.OK)
            Assert.Equal(New Object() {Expected, Prefix}, Key)

            Dialogs.Answer(AddressOf New InvoiceRemoveController(New Dialogs.Keys(Key)).Remove, Sub(Window) Window.DialogResult = DialogResult.Yes)
            Using DB As New RalvaroContext
                Assert.Null(DB.Invoice.Find(Key))
                Assert.Equal(Expected, Ralvaro.Platform.InvoiceNumberHelper.ReserveIdentifier(Prefix, DB))
            End Using
        Next
    End Sub

    <Fact>
    Public Sub CreditNoteTakesTheCreditedAmountsBack()
        Dim Source = NewInvoice()
        Dim Controller As New Controllers.Entity.Invoice.CreditInvoiceCreateController(New Dialogs.Keys(Source))
        Dim Key As Object() = Nothing
        AddHandler Controller.SelectRequest, Sub(PrimaryKey) Key = PrimaryKey
        Try
            Dialogs.Answer(AddressOf Controller.Create, Sub(Window) Window.DialogResult = DialogResult.OK)

            Using DB As New RalvaroContext
                Dim Credit = DB.Invoice.Find(Key)
                Assert.Equal(InvoiceType.Credit, Credit.Prefix.Type)
                Assert.Equal({-1210D, -89D}, Credit.ItemCollection.Select(Function(x) x.Price).OrderBy(Function(x) x))
                Assert.Equal(-2509D, Credit.Value)
                Assert.Equal(-210D, Math.Round(Credit.ItemCollection.Single(Function(x) x.Price = -1210D).InvoiceItemVat.Vat, 2))
            End Using
        Finally
            Delete(Source)
            If Key IsNot Nothing Then Delete(Key)
        End Try
    End Sub

    ''' <summary>
    ''' The seeded invoice template (the only one of its type) is used without asking; the saved
    ''' page shows the number and the total.
    ''' </summary>
    <Fact>
    Public Sub PdfShowsTheNumberAndTotal()
        Dim Key = NewInvoice()
        Dim Path = IO.Path.Combine(Dialogs.Folder, Guid.NewGuid().ToString("N") & ".pdf")
        Try
            Using DB As New RalvaroContext
                Dim Invoice = DB.Invoice.Find(Key)
                Dialogs.Answer(Sub() Call New Controllers.Invoice.InvoicePdfHandler(DB).Execute({Invoice}), Sub(Window) Dialogs.Choose(Window, Path))
            End Using

            Dim Text = Dialogs.PdfText(Path)
            Assert.Contains("Faktura FV" & CInt(Key(0)).ToString("D6"), Text)
            Assert.Contains("Celkem: " & 2509D.ToString("f2"), Text)
        Finally
            Delete(Key)
            IO.File.Delete(Path)
        End Try
    End Sub

    ''' <summary>
    ''' Both exports of the invoice list write the selected invoice with its number, total and items.
    ''' </summary>
    <Fact>
    Public Sub MoneyS3AndFsp2003ExportsDescribeTheSelectedInvoice()
        Dim Key = NewInvoice()
        Dim Number = "FV" & CInt(Key(0)).ToString("D6")
        Dim Paths = {"money", "fsp"}.Select(Function(x) IO.Path.Combine(Dialogs.Folder, Guid.NewGuid().ToString("N") & "." & x & ".xml")).ToList()
        Try
            Using Window As New Form, Grid As New DataGridControl With {.Dock = DockStyle.Fill}
                Dim Export = DirectCast(Dialogs.ListOf("invoice", $"IdPrefix = 'FV' AND Id = {Key(0)}", Window, Grid).Items("ExportButton"), ToolStripDropDownItem)

                Dialogs.Answer(AddressOf Export.DropDownItems("MoneyButton").PerformClick, Sub(Dialog) Dialogs.Choose(Dialog, Paths(0)))
                Dim Money = XDocument.Load(Paths(0)).Root.Element("SeznamFaktVyd").Element("FaktVyd")
                Assert.Equal(Number, CStr(Money.Element("Doklad")))
                Assert.Equal(2509D, CDec(Money.Element("Celkem")))
                Assert.Equal({"Kolo", "Zvonek"}, Money.Element("SeznamPolozek").Elements("Polozka").Select(Function(x) CStr(x.Element("Popis"))))

                Dialogs.Answer(AddressOf Export.DropDownItems("FspButton").PerformClick, Sub(Dialog) Dialogs.Choose(Dialog, Paths(1)))
                Dim Fsp = XDocument.Load(Paths(1)).Root.Element("invoice")
                Assert.Equal({Number, "Kola s.r.o."}, {CStr(Fsp.Element("number")), CStr(Fsp.Element("customer"))})
                Assert.Equal(2509D, CDec(Fsp.Element("total")))
                Assert.Equal({"Kolo", "Zvonek"}, Fsp.Elements("item").Select(Function(x) CStr(x.Element("title"))))
            End Using
        Finally
            Delete(Key)
            Paths.ForEach(AddressOf IO.File.Delete)
        End Try
    End Sub

    ''' <summary>
    ''' A cash payment added in the invoice window's payment list pays the invoice's total and is
    ''' saved with the invoice.
    ''' </summary>
    <Fact>
    Public Sub PaymentAddedInTheInvoiceWindowIsSavedWithIt()
        Dim Key = NewInvoice()
        Try
            Dialogs.Answer(AddressOf New InvoiceModifyController(New Dialogs.Keys(Key)).Modify,
                           Sub(Window)
                               If TypeOf Window Is Forms.CashPaymentForm Then
                                   Window.DialogResult = DialogResult.OK
                               ElseIf TypeOf Window Is Forms.InvoiceForm OrElse Window.GetType().Name.StartsWith("CollectionModifyForm") Then
                                   Window.BeginInvoke(Sub()
                                                          Dialogs.Item(Window, If(TypeOf Window Is Forms.InvoiceForm, "PaymentButton", "Hotovostní platbu")).PerformClick()
                                                          Window.DialogResult = DialogResult.OK
                                                      End Sub)
                               End If
                           End Sub)

            Using DB As New RalvaroContext
                Dim Payment = DB.Invoice.Find(Key).PaymentCollection.Single()
                Assert.True(TypeOf Payment Is CashPayment)
                Assert.Equal(2509D, Payment.Amount)
            End Using
        Finally
            Delete(Key)
        End Try
    End Sub

    ''' <summary>
    ''' An invoice of the FV series for Kola s.r.o.: 2 × 1210 (21 %) and 1 × 89; 2509 in all.
    ''' </summary>
    Friend Shared Function NewInvoice() As Object()
        Using DB As New RalvaroContext
            Dim Prefix = DB.InvoicePrefix.Find("FV")
            Dim Invoice = New Factories.InvoiceFactory().Create(Ralvaro.Platform.InvoiceNumberHelper.ReserveIdentifier(Prefix.Id, DB), Prefix, DB)
            Invoice.Company = "Kola s.r.o."
            For Each Line In {New With {.Title = "Kolo", .Price = 1210D, .Quantity = 2S}, New With {.Title = "Zvonek", .Price = 89D, .Quantity = 1S}}
                Dim Item = DB.InvoiceItem.Create()
                Item.Title = Line.Title
                Item.Price = Line.Price
                Item.Quantity = Line.Quantity
                Item.Sequence = Invoice.ItemCollection.Count + 1
                Item.InvoiceItemVat = New InvoiceItemVat With {.Rate = 21, .IsIncluded = True, .Base = Line.Price / 1.21D, .Vat = Line.Price - Line.Price / 1.21D}
                Invoice.ItemCollection.Add(Item)
            Next
            DB.Invoice.Add(Invoice)
            Ralvaro.Platform.InvoiceNumberHelper.SaveChanges(DB)
            Return {Invoice.Id, Invoice.IdPrefix}
        End Using
    End Function

    Friend Shared Sub Delete(Key As Object())
        Using DB As New RalvaroContext
            DB.Database.ExecuteSqlCommand("DELETE c FROM cash_payment c JOIN payment p ON p.Id = c.Id WHERE p.IdInvoice = @p0 AND p.IdInvoicePrefix = @p1", Key)
            DB.Database.ExecuteSqlCommand("DELETE FROM payment WHERE IdInvoice = @p0 AND IdInvoicePrefix = @p1", Key)
            DB.Database.ExecuteSqlCommand("DELETE FROM invoice WHERE Id = @p0 AND IdPrefix = @p1", Key)
        End Using
    End Sub

End Class

''' <summary>
''' Answers the windows the jobs open: file dialogs, message boxes and the forms under test.
''' </summary>
Friend Module Dialogs

    ''' <summary>
    ''' The tests' files; Mono's file dialogs open here, not in the shared last folder (a full /tmp
    ''' is more than their list can draw).
    ''' </summary>
    Public ReadOnly Property Folder As String
        Get
            Dim Path = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "ralvaro-invoice-tests")).FullName
            Type.GetType("System.Windows.Forms.MWFConfig, System.Windows.Forms")?.GetMethod("SetValue").Invoke(Nothing, {"FileDialog", "LastFolder", Path})
            Return Path
        End Get
    End Property

    ''' <summary>
    ''' Runs Action, which opens modal windows; each window that opens is handed once to Reply,
    ''' when it shows. A task's wait window is left to close itself.
    ''' </summary>
    Public Sub Answer(Action As Action, Reply As Action(Of Form))
        Dim Seen As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Using Timer As New Timer With {.Interval = 300}
            AddHandler Timer.Tick, Sub()
                                       For Each Window In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x.GetType().Name <> "PerformerForm" AndAlso Seen.Add(x)).ToList()
                                           Reply(Window)
                                       Next
                                   End Sub
            Timer.Start()
            Action.Invoke()
        End Using
    End Sub

    ''' <summary>
    ''' Clicks the toolbar item (or drop-down item) with that text.
    ''' </summary>
    Public Sub Click(Bar As ToolStrip, Text As String)
        Dim Find As Func(Of ToolStripItemCollection, ToolStripItem) = Function(Items) Items.Cast(Of ToolStripItem).Select(Function(x) If(x.Text = Text, x, If(TypeOf x Is ToolStripDropDownItem, Find(DirectCast(x, ToolStripDropDownItem).DropDownItems), Nothing))).FirstOrDefault(Function(x) x IsNot Nothing)
        Find(Bar.Items).PerformClick()
    End Sub

    ''' <summary>
    ''' Answers Mono's save dialog: the file name box takes the path, then Save.
    ''' </summary>
    Public Sub SaveAs(Dialog As Form, Path As String)
        Dim Controls = All(Dialog).ToList()
        Controls.OfType(Of ComboBox).First(Function(x) x.DropDownStyle = ComboBoxStyle.DropDown AndAlso x.Text.Contains(".")).Text = Path
        Controls.OfType(Of Button).First(Function(x) x.Text.Replace("&", "") = "Save").PerformClick()
    End Sub

    Public Function All(Parent As Control) As IEnumerable(Of Control)
        Return Parent.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(All(x)))
    End Function

    ''' <summary>
    ''' Runs Action; each window of type T that opens is handed once to Reply.
    ''' </summary>
    Public Sub Answer(Of T As Form)(Action As Action, Reply As Action(Of T))
        Answer(Action, Sub(Window) If TypeOf Window Is T Then Reply(DirectCast(Window, T)))
    End Sub

    ''' <summary>
    ''' Mono's file dialog: the path goes into the file name box, then Save or Open.
    ''' </summary>
    Public Sub Choose(Dialog As Form, Path As String)
        If Dialog.GetType().Name <> "DialogForm" Then
            Dialog.DialogResult = DialogResult.Yes
            Return
        End If
        Dialog.Controls.OfType(Of ComboBox)().First(Function(x) x.DropDownStyle = ComboBoxStyle.DropDown).Text = Path
        Dialog.Controls.OfType(Of Button)().First(Function(x) x.Text = "Save" OrElse x.Text = "Open").PerformClick()
    End Sub

    ''' <summary>
    ''' A main-window list of the view with its toolbar, its rows filtered and all selected.
    ''' </summary>
    Public Function ListOf(View As String, Filter As String, Window As Form, Grid As DataGridControl) As ToolStrip
        Dim ToolBar As ToolStrip = Nothing
        Window.Controls.Add(Grid)
        Window.Show()
        TestDatabase.Settings.SearchEnabled = False
        Dim Controller As New Controllers.ViewController(Grid, False)
        AddHandler Controller.Loaded, Sub(e) ToolBar = e.ToolBar
        Controller.Load(View)
        Controller.AddConstraint(New Constraint(Filter))
        Controller.NavigateFirst()
        Grid.GridView.SelectAll()
        Return ToolBar
    End Function

    ''' <summary>
    ''' A toolbar item of the window by its name or text, drop-down items included.
    ''' </summary>
    Public Function Item(Window As Control, Name As String) As ToolStripItem
        Dim Items = Window.Controls.OfType(Of ToolStrip)().SelectMany(Function(x) x.Items.Cast(Of ToolStripItem)()).ToList()
        Items.AddRange(Items.OfType(Of ToolStripDropDownItem)().SelectMany(Function(x) x.DropDownItems.Cast(Of ToolStripItem)()).ToList())
        Return If(Items.FirstOrDefault(Function(x) x.Name = Name OrElse x.Text.Replace("&", "") = Name), Window.Controls.Cast(Of Control)().Select(Function(x) Item(x, Name)).FirstOrDefault(Function(x) x IsNot Nothing))
    End Function

    Public Function PdfText(Path As String) As String
        Using Process = Diagnostics.Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & Path & """ -") With {.RedirectStandardOutput = True, .UseShellExecute = False})
            Return Process.StandardOutput.ReadToEnd()
        End Using
    End Function

    Public Class Keys
        Implements Controllers.DataGridView.IPrimaryKeyResolver

        Private ReadOnly Key As Object()

        Public Sub New(ParamArray Key As Object())
            Me.Key = Key
        End Sub

        Public Function GetPrimaryKey() As Object() Implements Controllers.DataGridView.IPrimaryKeyResolver.GetPrimaryKey
            Return Key
        End Function

        Public Function GetPrimaryKeyList() As IEnumerable(Of Object()) Implements Controllers.DataGridView.IPrimaryKeyResolver.GetPrimaryKeyList
            Return {Key}
        End Function
    End Class

End Module
