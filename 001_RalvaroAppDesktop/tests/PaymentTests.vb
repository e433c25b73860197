Imports Ralvaro.App.Desktop
Imports Ralvaro.Platform.Database

''' <summary>
''' Payments through the payment list's toolbar: statement import, pairing by variable
''' symbol and unpairing, the balance window.
''' </summary>
Public Class PaymentTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so TestDatabase.Use() runs before every test in
    ''' this class.
    ''' </summary>
    Public Sub New()
        TestDatabase.Use()
    End Sub

    ''' <summary>
    ''' A GPC statement of the seeded account (123456789/0800): its header's new balance and one
    ''' incoming transaction are taken, the outgoing one is left out.
    ''' </summary>
    <Fact>
    Public Sub ImportsTheIncomingPaymentsOfAStatement()
        ' The code is "1", eleven digits of day and time down to milliseconds, then "0". That is
        ' 13 characters on every run, so the fixed-width record keeps its columns. The outgoing
        ' code swaps only the leading "1" for "2", so the two codes differ but keep the same
        ' length.
        Dim Incoming = "1" & Date.Now.ToString("ddHHmmssfff") & "0", Outgoing = "2" & Incoming.Substring(1)
        ' A random file name in Dialogs.Folder, so the file dialog answered below can pick it and
        ' parallel runs do not collide.
        Dim Path = IO.Path.Combine(Dialogs.Folder, Guid.NewGuid().ToString("N") & ".gpc")
        ' Written in the Windows-1250 code page. The header's 00000000350900+ becomes the account
        ' balance 3509 asserted below, counted in hundredths.
        IO.File.WriteAllLines(Path, {
            "074" & "0000000123456789" & "Hlavni ucet".PadRight(20) & "011224" & "00000000100000+" & "00000000350900+" & "00000000000000+" & "00000000250900+" & "001" & "151224" & Space(14),
            Transaction(Incoming, "2", "000000250900", "0002024001"),
            Transaction(Outgoing, "1", "000000010000", "0000000000")
        }, Text.Encoding.GetEncoding(1250))
        Try
            Using Window As New Form, Grid As New DataGridControl With {.Dock = DockStyle.Fill}
                ' The "Id = 0" filter leaves the grid empty; only the toolbar is needed.
                Dim ToolBar = Dialogs.ListOf("payment", "Id = 0", Window, Grid)
                ' The lambda gets the file dialog that the import click opens and chooses the
                ' statement written above.
                Dialogs.Answer(AddressOf ToolBar.Items("ImportButton").PerformClick, Sub(Dialog) Dialogs.Choose(Dialog, Path))
            End Using

            Using DB As New RalvaroContext
                ' Single fails the test if the import stored the incoming code twice or not at
                ' all.
                Dim Payment = DB.BankPayment.Single(Function(x) x.Code = Incoming)
                ' Each expected value traces to the record. 000000250900 in hundredths gives
                ' 2509.00. 0002024001 loses its leading zeros to give 2024001. 0000192000145399
                ' becomes 19-2000145399. 151224 read as ddMMyy gives 2024-12-15.
                Assert.Equal({"2509.00", "2024001", "19-2000145399", "0800", "Kola s.r.o.", "1", "2024-12-15"},
                             {Payment.Amount.ToString("f2", Globalization.CultureInfo.InvariantCulture), Payment.Variab, Payment.FromAccount, Payment.FromBank, Payment.FromName, CStr(Payment.IdAccount), Payment.Date.ToString("yyyy-MM-dd")})
                ' Direction "1" marks the outgoing transaction, which the import must skip.
                Assert.False(DB.BankPayment.Any(Function(x) x.Code = Outgoing))
                ' The header's new balance, 350900 in hundredths, is 3509.
                Assert.Equal(3509D, DB.BankAccount.Find(1S).Balance)
            End Using
        Finally
            Using DB As New RalvaroContext
                ' ToList reads every id before DeletePayments runs its commands on the same
                ' context.
                DeletePayments(DB, DB.BankPayment.Where(Function(x) x.Code = Incoming OrElse x.Code = Outgoing).Select(Function(x) x.Id).ToList())
                ' Puts the seeded account's balance back to 0, the value every test here restores.
                DB.Database.ExecuteSqlCommand("UPDATE bank_account SET Balance = 0 WHERE Id = 1")
            End Using
            IO.File.Delete(Path)
        End Try
    End Sub

    ''' <summary>
    ''' Of two payments, the one whose variable symbol names an order goes to it, which then has
    ''' the rest still to pay; the other stays unpaired. Unpairing takes the first back.
    ''' </summary>
    <Fact>
    Public Sub PairsByVariableSymbolAndLeavesTheRestUnpaired()
        ' Nine digits of day and time down to tenths of a second, so no earlier order holds this
        ' variable symbol.
        Dim Variab = Date.Now.ToString("ddHHmmssf")
        Using DB As New RalvaroContext
            ' Inserted with raw SQL, then read back by its variable symbol to get the generated
            ' Id.
            DB.Database.ExecuteSqlCommand("INSERT INTO sell (DateCreated, DateChanged, IdStatus, IdPayment, DeliveryTypeId, Identifier, Variab) VALUES (CURDATE(), NOW(), 1, 1, 1, 'test-pair', @p0)", Variab)
            Dim SellId = DB.Sell.Single(Function(x) x.Variab = Variab).Id
            ' One item at 1000 × 1 makes the order's total 1000, the base for the amounts asserted
            ' below.
            DB.Database.ExecuteSqlCommand("INSERT INTO sell_item (IdSell, Type, Title, Price, Quantity, Date, Sequence) VALUES (@p0, 0, 'Kolo', 1000, 1, CURDATE(), 1)", SellId)
            ' The first payment carries the order's symbol. The second carries "1" & symbol, which
            ' names no order, so it must stay unpaired.
            Dim Payments = {New BankPayment With {.Amount = 400, .Variab = Variab, .Date = Date.Today}, New BankPayment With {.Amount = 50, .Variab = "1" & Variab, .Date = Date.Today}}
            DB.BankPayment.AddRange(Payments)
            ' SaveChanges fills the Ids that the grid filter below is built from.
            DB.SaveChanges()
            Try
                Using Window As New Form, Grid As New DataGridControl With {.Dock = DockStyle.Fill}
                    Dim ToolBar = Dialogs.ListOf("payment", $"Id IN ({Payments(0).Id}, {Payments(1).Id})", Window, Grid)
                    ' Confirms with OK the message that pairing shows.
                    Dialogs.Answer(AddressOf ToolBar.Items("tsbPair").PerformClick, Sub(Message) Message.DialogResult = DialogResult.OK)
                End Using
                ' A fresh context reads the database, not the entities cached in DB.
                Using Check As New RalvaroContext
                    ' Payment.Find on a bank payment's Id returns it, so both tables key the same
                    ' row by Id.
                    Assert.Equal(Of Integer?)(SellId, Check.Payment.Find(Payments(0).Id).IdOrder)
                    Assert.Null(Check.Payment.Find(Payments(1).Id).IdOrder)
                    ' The order's 1000 minus the paired 400 leaves 600.
                    Assert.Equal(600D, Check.Sell.Find(SellId).AmountToPay)
                End Using

                Using Window As New Form, Grid As New DataGridControl With {.Dock = DockStyle.Fill}
                    Dim ToolBar = Dialogs.ListOf("payment", $"Id = {Payments(0).Id}", Window, Grid)
                    ' Unpairing shows no window to answer here, so the button is clicked directly.
                    ToolBar.Items("tsbNotPair").PerformClick()
                End Using
                Using Check As New RalvaroContext
                    Assert.Null(Check.Payment.Find(Payments(0).Id).IdOrder)
                    ' With the 400 taken back, the whole 1000 is due again.
                    Assert.Equal(1000D, Check.Sell.Find(SellId).AmountToPay)
                End Using
            Finally
                ' Each Id keys both a bank_payment and a payment row, and both are removed.
                DeletePayments(DB, Payments.Select(Function(x) x.Id))
                ' Runs in the order history, items, then the order, so no remaining row names a
                ' deleted order.
                DB.Database.ExecuteSqlCommand("DELETE FROM sell_history WHERE IdOrder = @p0", SellId)
                DB.Database.ExecuteSqlCommand("DELETE FROM sell_item WHERE IdSell = @p0", SellId)
                DB.Database.ExecuteSqlCommand("DELETE FROM sell WHERE Id = @p0", SellId)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub BalanceWindowTotalsTheAccounts()
        Using DB As New RalvaroContext
            ' Totals 1000 here plus 500.50 on the second account, giving 1500.50.
            DB.Database.ExecuteSqlCommand("UPDATE bank_account SET Balance = 1000 WHERE Id = 1")
            ' A second account with a fixed Id 2, deleted again in Finally.
            DB.Database.ExecuteSqlCommand("INSERT INTO bank_account (Id, Name, Account, Bank, ImportSchema, Balance) VALUES (2, 'Spořicí účet', '2000145399', '0800', 0, 500.50)")
            Try
                ' Filled inside the lambda and asserted after the window is gone.
                Dim Total As String = Nothing, Names As List(Of String) = Nothing
                Using Window As New Form, Grid As New DataGridControl With {.Dock = DockStyle.Fill}
                    Dim ToolBar = Dialogs.ListOf("payment", "Id = 0", Window, Grid)
                    Dialogs.Answer(AddressOf ToolBar.Items("tsbBalance").PerformClick, Sub(Balance)
                                                                                         Total = DirectCast(Balance, frmPaymentBalance).lblPrice.Text
                                                                                         Names = Balance.Controls.OfType(Of Label)().Select(Function(x) x.Text).ToList()
                                                                                         ' Closing the window after reading lets the click,
                                                                                         ' and so Dialogs.Answer, return.
                                                                                         Balance.Close()
                                                                                     End Sub)
                End Using
                ' Formatted with "c" in the current culture, as the window's label is expected to
                ' be.
                Assert.Equal(1500.5D.ToString("c"), Total)
                ' The seeded account's name is spelled with diacritics, unlike the "Hlavni ucet"
                ' in the statement files.
                Assert.Contains("Hlavní účet", Names)
                Assert.Contains("Spořicí účet", Names)
            Finally
                DB.Database.ExecuteSqlCommand("DELETE FROM bank_account WHERE Id = 2")
                DB.Database.ExecuteSqlCommand("UPDATE bank_account SET Balance = 0 WHERE Id = 1")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' After a statement import the balance window shows the account's row and the total: each
    ''' label inside the window, clear of the others and painted (Mono paints no text in a label
    ''' lower than its line).
    ''' </summary>
    <Fact>
    Public Sub BalanceWindowShowsItsRowsAfterAStatementImport()
        ' The leading "3" keeps this code apart from the codes of the first test, even within the
        ' same millisecond.
        Dim Incoming = "3" & Date.Now.ToString("ddHHmmssfff") & "0"
        Dim Path = IO.Path.Combine(Dialogs.Folder, Guid.NewGuid().ToString("N") & ".gpc")
        IO.File.WriteAllLines(Path, {
            "074" & "0000000123456789" & "Hlavni ucet".PadRight(20) & "011224" & "00000000100000+" & "00000000350900+" & "00000000000000+" & "00000000250900+" & "001" & "151224" & Space(14),
            Transaction(Incoming, "2", "000000250900", "0002024001")
        }, Text.Encoding.GetEncoding(1250))
        Dim Total As String = Nothing, Hidden As List(Of String) = Nothing
        Try
            Using Window As New Form, Grid As New DataGridControl With {.Dock = DockStyle.Fill}
                Dim ToolBar = Dialogs.ListOf("payment", "Id = 0", Window, Grid)
                ' Imports the statement first, so the balance window opens on an account the
                ' import has changed.
                Dialogs.Answer(AddressOf ToolBar.Items("ImportButton").PerformClick, Sub(Dialog) Dialogs.Choose(Dialog, Path))
                Dialogs.Answer(AddressOf ToolBar.Items("tsbBalance").PerformClick, Sub(Balance)
                                                                                     ' Refresh and DoEvents make the labels paint before
                                                                                     ' Painted reads the screen.
                                                                                     Balance.Refresh()
                                                                                     Application.DoEvents()
                                                                                     Dim Labels = Balance.Controls.OfType(Of Label)().ToList()
                                                                                     ' A label counts as hidden if its bounds leave the
                                                                                     ' client area, overlap another label, or hold no
                                                                                     ' dark pixel. Hidden collects its text so the
                                                                                     ' assertion names the faulty labels.
                                                                                     Hidden = Labels.Where(Function(x) Not Balance.ClientRectangle.Contains(x.Bounds) OrElse Labels.Any(Function(y) y IsNot x AndAlso y.Bounds.IntersectsWith(x.Bounds)) OrElse Not Painted(Balance, x)).Select(Function(x) x.Text).ToList()
                                                                                     Total = DirectCast(Balance, frmPaymentBalance).lblPrice.Text
                                                                                     Balance.Close()
                                                                                 End Sub)
            End Using

            ' 3509 is the header's new balance, which the import stored.
            Assert.Equal(3509D.ToString("c"), Total)
            Assert.Empty(Hidden)
        Finally
            Using DB As New RalvaroContext
                ' ToList ends the query before the deletes run on the same context.
                DeletePayments(DB, DB.BankPayment.Where(Function(x) x.Code = Incoming).Select(Function(x) x.Id).ToList())
                DB.Database.ExecuteSqlCommand("UPDATE bank_account SET Balance = 0 WHERE Id = 1")
            End Using
            IO.File.Delete(Path)
        End Try
    End Sub

    ''' <summary>
    ''' An amount typed into the cash payment window and not yet left reaches the payment when the
    ''' receipt is saved as PDF (its save dialog is cancelled here), and the window keeps showing it.
    ''' </summary>
    <Fact>
    Public Sub PdfOfACashPaymentTakesTheAmountBeingTyped()
        Using DB As New RalvaroContext
            ' The payment is only created, not added to the context. The window works on this
            ' object, so its Amount can be read afterwards.
            Dim Payment = New Factories.CashPaymentFactory().Create(DB)
            Dim Shown As Decimal
            Dialogs.Answer(Sub() Call New Controllers.Form.CashPaymentFormController(DB).ShowDialog(Payment),
                           Sub(Window)
                               If TypeOf Window Is Forms.CashPaymentForm Then
                                   ' BeginInvoke queues the steps on the window's message loop, so
                                   ' they run once the modal window is up.
                                   Window.BeginInvoke(Sub()
                                                          Dim Box = DirectCast(Window.Controls.Find("AmountTextBox", True).Single(), Controls.DecimalTextBox)
                                                          ' Focus puts the caret in the box, and the text is
                                                          ' set without leaving it, so no leave or validation
                                                          ' has run when the PDF button is clicked.
                                                          Box.Focus()
                                                          Box.Text = "1234"
                                                          ' The save dialog this click opens reaches the Else
                                                          ' branch below, which closes it.
                                                          Dialogs.Item(Window, "PdfButton").PerformClick()
                                                          ' Read after the click, to check that the box still
                                                          ' shows 1234.
                                                          Shown = Box.Value
                                                          ' Setting DialogResult closes the modal window so
                                                          ' ShowDialog returns.
                                                          Window.DialogResult = DialogResult.OK
                                                      End Sub)
                               Else
                                   ' Any other window, such as the PDF save dialog, is closed
                                   ' unanswered.
                                   Window.Close()
                               End If
                           End Sub)
            Assert.Equal({1234D, 1234D}, {Payment.Amount, Shown})
        End Using
    End Sub

    ''' <summary>
    ''' A saved cash payment of 509 to an invoice of 2509, opened again, shows in the invoice's box
    ''' the 2000 still to pay with its caption.
    ''' </summary>
    <Fact>
    Public Sub CashPaymentOfAnInvoiceShowsWhatRemainsToPay()
        ' The invoice totals 2509, which with the 509 paid leaves 2000.
        Dim Key = InvoiceTests.NewInvoice()
        Try
            Using DB As New RalvaroContext
                Dim Payment = New Factories.CashPaymentFactory().Create(DB)
                Payment.Amount = 509D
                Payment.Invoice = DB.Invoice.Find(Key)
                DB.Payment.Add(Payment)
                ' Saved first, so the window opens an existing payment rather than a new one.
                DB.SaveChanges()
                Dim Shown As List(Of String) = Nothing
                Dialogs.Answer(Sub() Call New Controllers.Form.CashPaymentFormController(DB).ShowDialog(Payment),
                               Sub(Window)
                                   If TypeOf Window Is Forms.CashPaymentForm Then
                                       Window.BeginInvoke(Sub()
                                                              ' Only visible labels of the gbOrder box inside
                                                              ' InvoiceGroupBox count, so a caption hidden by the
                                                              ' window would fail the test.
                                                              Shown = Window.Controls.Find("InvoiceGroupBox", True).Single().Controls.Find("gbOrder", True).Single().Controls.OfType(Of Label)().Where(Function(x) x.Visible).Select(Function(x) x.Text).ToList()
                                                              Window.DialogResult = DialogResult.Cancel
                                                          End Sub)
                                   Else
                                       Window.Close()
                                   End If
                               End Sub)
                Assert.Contains("Zbývá uhradit:", Shown)
                ' "0.00" in the current culture followed by " Kč", as the label is expected to
                ' show it.
                Assert.Contains(2000D.ToString("0.00") & " Kč", Shown)
            End Using
        Finally
            InvoiceTests.Delete(Key)
        End Try
    End Sub

    ''' <summary>
    ''' Whether some pixel of the label's area on screen is dark, that is, its text is painted.
    ''' </summary>
    Private Shared Function Painted(Window As Form, Label As Label) As Boolean
        ' The label's bounds are relative to the window's client area, which holds for labels that
        ' are direct children of the window, and here they are turned into screen coordinates.
        Dim Area = Window.RectangleToScreen(Label.Bounds)
        Using Shot As New Drawing.Bitmap(Area.Width, Area.Height), Screen = Drawing.Graphics.FromImage(Shot)
            ' Copies what is actually on screen, so any window over the balance window would
            ' change the result.
            Screen.CopyFromScreen(Area.Location, Drawing.Point.Empty, Area.Size)
            ' Each index i is one pixel: x = i Mod width and y = i \ width. For a width of 100, i
            ' = 250 is pixel (50, 2). Any pixel with brightness below 0.5 counts as painted text.
            Return Enumerable.Range(0, Area.Width * Area.Height).Any(Function(i) Shot.GetPixel(i Mod Area.Width, i \ Area.Width).GetBrightness() < 0.5)
        End Using
    End Function

    ''' <summary>
    ''' A 075 record to the seeded account from 19-2000145399/0800 (Kola s.r.o.), 15.12.2024.
    ''' </summary>
    Private Shared Function Transaction(Code As String, Direction As String, Amount As String, Variab As String) As String
        ' Fixed-width fields follow one another. The account 123456789 is padded to 16 digits,
        ' then the counter account, the 13-character code, the amount in hundredths, the direction
        ' ("2" incoming, "1" outgoing), the variable symbol and the ddMMyy date 151224, with the
        ' name padded to 20.
        Return "075" & "0000000123456789" & "0000192000145399" & Code & Amount & Direction & Variab & "0008000308" & "0000000000" & "151224" & "Kola s.r.o.".PadRight(20) & "0" & "0203" & "151224"
    End Function

    Private Shared Sub DeletePayments(DB As RalvaroContext, Ids As IEnumerable(Of Integer))
        ' For each id, the bank_payment row is deleted before the payment row with the same Id.
        For Each Id In Ids
            DB.Database.ExecuteSqlCommand("DELETE FROM bank_payment WHERE Id = @p0", Id)
            DB.Database.ExecuteSqlCommand("DELETE FROM payment WHERE Id = @p0", Id)
        Next
    End Sub

End Class
