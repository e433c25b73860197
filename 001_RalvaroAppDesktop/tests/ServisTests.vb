Imports Ralvaro.App.Desktop
Imports Ralvaro.App.Desktop.Controllers
Imports Ralvaro.App.Desktop.Controllers.Entity
Imports Ralvaro.Platform.Database

''' <summary>
''' Service cases of the four kinds through their toolbars' controllers and cards, the
''' completion of the customer kinds with its mail, and assemblies with their quantity rules.
''' </summary>
Public Class ServisTests

    Public Sub New()
        TestDatabase.Use()
    End Sub

    ''' <summary>
    ''' The create, modify and remove controllers of each kind's toolbar (the view names are also
    ''' the tables). The card's number box is filled and OK pressed; the remove question is answered
    ''' Yes.
    ''' </summary>
    <Theory>
    <InlineData("servis_customer")>
    <InlineData("servis_customer_bulk")>
    <InlineData("servis_dealer")>
    <InlineData("servis_dealer_bulk")>
    Public Sub CreatesEditsAndRemovesACase(ViewName As String)
        Dim Key As New Key
        Dim Jobs = ToolBarJobs(ViewName, Key)
        Try
            Drive(Jobs(0), ("", Sub(Card) Fill(Card, "SV-T1")))
            Key.Id = Find(ViewName, "SV-T1")
            Assert.NotEqual(0, Key.Id)

            Drive(Jobs(1), ("", Sub(Card) Fill(Card, "SV-T2")))
            Assert.Equal(Key.Id, Find(ViewName, "SV-T2"))

            Drive(Jobs(2), ("", Sub(Box) Box.DialogResult = DialogResult.Yes))
            Assert.Equal(0, Find(ViewName, "SV-T2"))
        Finally
            Using DB As New RalvaroContext
                DB.Database.ExecuteSqlCommand(String.Format("DELETE FROM {0} WHERE Identifier LIKE 'SV-T%'", ViewName))
            End Using
        End Try
    End Sub

    ''' <summary>
    ''' "Vyřídit" on the grid: the case (the bulk's claim) takes the completion status of the
    ''' settings and the completion mail is sent through the SMTP server of the settings, which
    ''' records it once sent.
    ''' </summary>
    <Theory>
    <InlineData("servis_customer", "ServisCustomerCompleteMailTemplate")>
    <InlineData("servis_customer_bulk", "ServisCustomerBulkCompleteMailTemplate")>
    Public Sub CompletesACustomerCaseWithItsMail(ViewName As String, TemplateColumn As String)
        Dim Id, Template As Integer
        Using DB As New RalvaroContext
            Dim Claim = New Factories.CustomerServisFactory().Create(DB)
            Claim.Email = "sv-test@example.cz"
            Claim.Status = DB.ServisCustomerStatus.OrderBy(Function(x) x.Sequence).First()
            If ViewName = "servis_customer" Then
                DB.CustomerServis.Add(Claim)
            Else
                Dim Bulk = New Factories.CustomerServisBulkFactory().Create(DB)
                Bulk.Email = Claim.Email
                Bulk.CustomerServisCollection.Add(Claim)
                DB.CustomerServisBulk.Add(Bulk)
            End If
            DB.SaveChanges()
            Id = If(ViewName = "servis_customer", Claim.Id, Claim.CustomerServisBulk.Id)
            Template = Insert(DB, "INSERT INTO template (Scope, Title, Content, HasDateRange) VALUES (@p0, 'Vyřízení', 'Reklamace [id] je vyřízena.', 0)", ViewName)
            DB.Database.ExecuteSqlCommand("INSERT INTO template_email (Id, Subject, HTML, Sequence) VALUES (@p0, 'SV test vyřízení', 0, 0)", Template)
            DB.Database.ExecuteSqlCommand(String.Format("UPDATE setting SET {0} = @p0", TemplateColumn), Template)
        End Using
        Try
            WithGrid(ViewName, Id, Sub(Grid) Drive(Sub() Helpers.AdvancedGridViewHelper.Complete(ViewName, Grid), ("", Sub(Box) Box.DialogResult = DialogResult.Yes)))

            Using DB As New RalvaroContext
                Dim Claim = If(ViewName = "servis_customer", DB.CustomerServis.Find(Id), DB.CustomerServisBulk.Find(Id).CustomerServisCollection.Single())
                Assert.Equal(DB.Setting.First().ServisCustomerCompleteStatus, Claim.IdStatus)
                Assert.Equal(1, DB.Mail.Count(Function(x) x.Recipient = "sv-test@example.cz" AndAlso x.Subject = "SV test vyřízení"))
            End Using
        Finally
            Using DB As New RalvaroContext
                DB.Database.ExecuteSqlCommand(String.Format("UPDATE setting SET {0} = NULL; DELETE FROM mail WHERE Recipient = 'sv-test@example.cz'; DELETE FROM template_email WHERE Id = @p0; DELETE FROM template WHERE Id = @p0; DELETE FROM {1} WHERE Id = @p1", TemplateColumn, ViewName), Template, Id)
            End Using
        End Try
    End Sub

    ''' <summary>
    ''' A received product with serial numbers: a serial number typed in the card's serial panel
    ''' becomes a unit of the product linked to the case, and the piece it stands for leaves the
    ''' count without a serial number.
    ''' </summary>
    <Fact>
    Public Sub ASerialNumberLinkedToACaseTakesAPieceOffTheCountWithoutOne()
        Dim Product = NewProduct("SV-S1")
        Dim Key As New Key
        Using DB As New RalvaroContext
            DB.Database.ExecuteSqlCommand("UPDATE product SET AllowUnit = 1 WHERE Id = @p0", Product)
            Dim Claim = New Factories.CustomerServisFactory().Create(DB)
            Claim.Status = DB.ServisCustomerStatus.First()
            Claim.IncomingProduct = DB.Product.Find(Product)
            Claim.ProductInQuantity = 1
            DB.CustomerServis.Add(Claim)
            DB.SaveChanges()
            Key.Id = Claim.Id
        End Using
        Try
            Drive(Sub() Call New ServisCustomerModifyController(Key).Modify(),
                  ("CustomerForm", Sub(Window) Click(Window.Controls.Find("SerialInPanel", True).Single(), "AddButton")),
                  ("InputForm", Sub(Window) Fill(DirectCast(Window, Forms.InputForm))),
                  ("CustomerForm", Sub(Window) Click(Window, "tsbOK")))

            Using DB As New RalvaroContext
                Dim Claim = DB.CustomerServis.Find(Key.Id)
                Assert.Equal({"SN-T1"}, Claim.ProductSerialUsageIn.Cast(Of ProductUnitUsage)().Select(Function(x) x.ProductUnit.Value))
                Assert.Equal(Product, Claim.ProductSerialUsageIn.Cast(Of ProductUnitUsage)().Single().ProductUnit.ProductId)
                Assert.Equal({0, 1}, {Claim.ProductInQuantity, Claim.ProductInQuantityTotal})
            End Using
        Finally
            Using DB As New RalvaroContext
                DB.Database.ExecuteSqlCommand("DELETE FROM servis_customer WHERE Id = @p0; DELETE FROM product WHERE Id = @p1", Key.Id, Product)
            End Using
        End Try
    End Sub

    ''' <summary>
    ''' "Přidat čárový kód" on the dealer cases' grid writes the typed code into the unit of the
    ''' selected case's parcel.
    ''' </summary>
    <Fact>
    Public Sub AddsTheBarcodeToTheParcelOfTheSelectedDealerCase()
        Dim Id, Parcel As Integer
        Using DB As New RalvaroContext
            Dim Claim = New Factories.DealerServisFactory().Create(DB)
            Claim.Status = DB.ServisDealerStatus.First()
            Dim NewParcel = New Factories.ParcelFactory().Create(DB)
            NewParcel.Units.Add(New ParcelUnit With {.WeightUnit = Ralvaro.Model.WeightUnitType.Gram, .SizeUnit = Ralvaro.Model.SizeUnitType.Centimeter})
            Claim.ParcelCollection.Add(NewParcel)
            DB.DealerServis.Add(Claim)
            DB.SaveChanges()
            Id = Claim.Id
            Parcel = NewParcel.Id
        End Using
        Try
            WithGrid("servis_dealer", Id, Sub(Grid)
                                              Dim Bar = New Controllers.View.ServisDealerViewController(Grid).GetToolBar()
                                              Drive(Sub() DirectCast(Bar.Items("ParcelButton"), ToolStripDropDownItem).DropDownItems("ParcelBarcodeAddButton").PerformClick(),
                                                    ("InputForm", Sub(Window) Fill(DirectCast(Window, Forms.InputForm))))
                                          End Sub)

            Using DB As New RalvaroContext
                Assert.Equal("SN-T1", DB.ParcelUnit.Single(Function(x) x.IdParcel = Parcel).Code)
            End Using
        Finally
            Using DB As New RalvaroContext
                DB.Database.ExecuteSqlCommand("DELETE FROM parcel_unit WHERE IdParcel = @p0; DELETE FROM parcel WHERE Id = @p0; DELETE FROM servis_dealer WHERE Id = @p1", Parcel, Id)
            End Using
        End Try
    End Sub

    Private Shared Sub Fill(Window As Forms.InputForm)
        Window.InputTextBox.Text = "SN-T1"
        Window.OKButton.PerformClick()
    End Sub

    ''' <summary>
    ''' An assembly of two products: the second pick of a product already in it is refused, and with
    ''' decimal quantities off in the settings (the seed's) its product list shows whole quantities.
    ''' </summary>
    <Fact>
    Public Sub AnAssemblyTakesEachProductOnceAndShowsWholeQuantities()
        Dim Cup = NewProduct("SV-A1"), Pot = NewProduct("SV-A2")
        Dim Controller As New AssemblyCreateController
        Dim Key As Object() = Nothing, Shown As String() = Nothing
        AddHandler Controller.SelectRequest, Sub(PrimaryKey) Key = PrimaryKey
        Try
            Drive(AddressOf Controller.Create,
                  ("AssemblyForm", Sub(Window) Click(Window, "AddButton")), ("SelectForm", Sub(Window) Pick(Window, Cup)), ("AssemblyProductForm", Sub(Window) Quantity(Window, 2D)),
                  ("AssemblyForm", Sub(Window) Click(Window, "AddButton")), ("SelectForm", Sub(Window) Pick(Window, Cup)), ("", Sub(Box) Box.DialogResult = DialogResult.OK),
                  ("AssemblyForm", Sub(Window) Click(Window, "AddButton")), ("SelectForm", Sub(Window) Pick(Window, Pot)), ("AssemblyProductForm", Sub(Window) Quantity(Window, 1.5D)),
                  ("AssemblyForm", Sub(Window)
                                       Shown = DirectCast(Window, Forms.AssemblyForm).ProductBGV.Rows.Cast(Of DataGridViewRow)().Select(Function(x) CStr(x.Cells("Quantity").FormattedValue)).ToArray()
                                       Click(Window, "tsbOK")
                                   End Sub))

            Using DB As New RalvaroContext
                Dim Products = DB.Assembly.Find(Key).AssemblyProduct.OrderBy(Function(x) x.IdProduct).Select(Function(x) New With {x.IdProduct, x.Quantity}).ToList()
                Assert.Equal({Cup, Pot}, Products.Select(Function(x) x.IdProduct))
                Assert.Equal({2D, 1.5D}, Products.Select(Function(x) x.Quantity))
                Assert.Equal({"2", "2"}, Shown)
            End Using
        Finally
            Using DB As New RalvaroContext
                DB.Database.ExecuteSqlCommand("DELETE FROM assembly WHERE Id IN (SELECT IdAssembly FROM assembly_product WHERE IdProduct IN (@p0, @p1)); DELETE FROM product WHERE Id IN (@p0, @p1)", Cup, Pot)
            End Using
        End Try
    End Sub

    ''' <summary>
    ''' Edit and Remove on an assembly with no products yet do nothing, and the form goes on.
    ''' </summary>
    <Fact>
    Public Sub EditAndRemoveDoNothingWhileAnAssemblyHasNoProducts()
        Dim Reached As Boolean
        Drive(AddressOf New AssemblyCreateController().Create,
              ("AssemblyForm", Sub(Window)
                                   Click(Window, "EditButton")
                                   Click(Window, "RemoveButton")
                                   Reached = True
                                   Click(Window, "tsbCancel")
                               End Sub))
        Assert.True(Reached)
    End Sub

    ''' <summary>
    ''' The create, modify and remove jobs of a kind's toolbar, on Key.
    ''' </summary>
    Private Shared Function ToolBarJobs(ViewName As String, Key As Key) As Action()
        Select Case ViewName
            Case "servis_customer"
                Return {Sub() Call New ServisCustomerCreateController().Create(), Sub() Call New ServisCustomerModifyController(Key).Modify(), Sub() Call New EntityRemoveHandler(Of CustomerServis)(Key).Execute()}
            Case "servis_customer_bulk"
                Return {Sub() Call New ServisCustomerBulkCreateController().Create(), Sub() Call New ServisCustomerBulkModifyController(Key).Modify(), Sub() Call New EntityRemoveHandler(Of CustomerServisBulk)(Key).Execute()}
            Case "servis_dealer"
                Return {Sub() Call New ServisDealerCreateController().Create(), Sub() Call New ServisDealerModifyController(Key).Modify(), Sub() Call New EntityRemoveHandler(Of DealerServis)(Key).Execute()}
            Case Else
                Return {Sub() Call New ServisDealerBulkCreateController().Create(), Sub() Call New ServisDealerBulkModifyController(Key).Modify(), Sub() Call New EntityRemoveHandler(Of DealerServisBulk)(Key).Execute()}
        End Select
    End Function

    Private Shared Sub Fill(Card As System.Windows.Forms.Form, Identifier As String)
        Type(Card, "txtIdentifier", Identifier)
        Click(Card, "tsbOK")
    End Sub

    ''' <summary>
    ''' Types Text into the box as a user does: the box has the focus, so leaving it (OK moves the
    ''' focus on) writes the value.
    ''' </summary>
    Private Shared Sub Type(Window As System.Windows.Forms.Form, Name As String, Text As String)
        Dim Box = Window.Controls.Find(Name, True).Single()
        Box.Focus()
        Box.Text = Text
    End Sub

    Private Shared Sub Click(Window As Control, Name As String)
        For Each Strip In AllControls(Window).OfType(Of ToolStrip)()
            If Strip.Items.ContainsKey(Name) Then
                Strip.Items(Name).PerformClick()
                Return
            End If
        Next
        Throw New InvalidOperationException(Name)
    End Sub

    Private Shared Function AllControls(Parent As Control) As IEnumerable(Of Control)
        Return Parent.Controls.Cast(Of Control)().SelectMany(Function(x) AllControls(x).Concat({x}))
    End Function

    ''' <summary>
    ''' Makes the product Id the selected row of the product list and confirms it.
    ''' </summary>
    Private Shared Sub Pick(Window As System.Windows.Forms.Form, Id As Integer)
        Dim Grid = DirectCast(Window, Forms.SelectForm).DataGridControl.GridView
        Grid.CurrentCell = Grid.Rows.Cast(Of DataGridViewRow)().Single(Function(x) CInt(x.Cells("Id").Value) = Id).Cells(0)
        Click(Window, "tsbOK")
    End Sub

    Private Shared Sub Quantity(Window As System.Windows.Forms.Form, Value As Decimal)
        Type(Window, "QuantityTextBox", Value.ToString())
        Click(Window, "tsbOK")
    End Sub

    ''' <summary>
    ''' Runs Action; each step waits until the newest visible window is of its type (any type for
    ''' "") and then acts on it after the timer's tick, so that a step may open a modal window of
    ''' its own. A window no step takes for 10 s is closed, so that a broken job fails the test
    ''' instead of hanging it.
    ''' </summary>
    Private Shared Sub Drive(Action As Action, ParamArray Steps As (Window As String, Act As Action(Of System.Windows.Forms.Form))())
        Dim Pending As New Queue(Of (Window As String, Act As Action(Of System.Windows.Forms.Form)))(Steps)
        Dim Acted As System.Windows.Forms.Form = Nothing
        Dim Idle As Integer
        Using Timer As New Timer With {.Interval = 200}
            AddHandler Timer.Tick, Sub()
                                       Dim Top As System.Windows.Forms.Form = Application.OpenForms.Cast(Of System.Windows.Forms.Form)().LastOrDefault(Function(x) x.Visible)
                                       If Top Is Nothing Then Return
                                       If Pending.Any() AndAlso (Pending.Peek().Window = Top.GetType().Name OrElse Pending.Peek().Window = "" AndAlso Top IsNot Acted) Then
                                           Dim Act = Pending.Dequeue().Act
                                           Acted = Top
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

    ''' <summary>
    ''' Loads the row Id of the view into a grid in a shown window and hands the grid to Action.
    ''' </summary>
    Private Shared Sub WithGrid(ViewName As String, Id As Integer, Action As Action(Of System.Windows.Forms.DataGridView))
        Using Window As New System.Windows.Forms.Form, Grid As New DataGridControl With {.Dock = DockStyle.Fill}
            Window.Controls.Add(Grid)
            Window.Show()
            TestDatabase.Settings.SearchEnabled = False
            Dim Controller As New ViewController(Grid, False)
            Controller.Load(ViewName)
            Controller.AddConstraint(New Constraint(String.Format("Id = {0}", Id)))
            Controller.NavigateFirst()
            Action(Grid.GridView)
        End Using
    End Sub

    Private Shared Function Find(Table As String, Identifier As String) As Integer
        Using DB As New RalvaroContext
            Return DB.Database.SqlQuery(Of Integer)(String.Format("SELECT Id FROM {0} WHERE Identifier = @p0", Table), Identifier).SingleOrDefault()
        End Using
    End Function

    Private Shared Function NewProduct(Code As String) As Integer
        Using DB As New RalvaroContext
            Dim Product = New Factories.ProductFactory().Create(DB)
            Product.Code = Code
            DB.Product.Add(Product)
            Product.SetTitle(Code, DB)
            DB.SaveChanges()
            Return Product.Id
        End Using
    End Function

    Private Shared Function Insert(DB As RalvaroContext, Sql As String, ParamArray Values As Object()) As Integer
        DB.Database.Connection.Open()
        DB.Database.ExecuteSqlCommand(Sql, Values)
        Insert = DB.Database.SqlQuery(Of Integer)("SELECT CAST(LAST_INSERT_ID() AS SIGNED)").Single()
        DB.Database.Connection.Close()
    End Function

    Private Class Key
        Implements Controllers.DataGridView.IPrimaryKeyResolver

        Public Id As Integer

        Public Function GetPrimaryKey() As Object() Implements Controllers.DataGridView.IPrimaryKeyResolver.GetPrimaryKey
            Return {Id}
        End Function

        Public Function GetPrimaryKeyList() As IEnumerable(Of Object()) Implements Controllers.DataGridView.IPrimaryKeyResolver.GetPrimaryKeyList
            Return {GetPrimaryKey()}
        End Function
    End Class

End Class
