Imports Ralvaro.App.Desktop
Imports Ralvaro.App.Desktop.Controllers.Entity
Imports Ralvaro.App.Desktop.Controllers.Form
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.Platform.Database

''' <summary>
''' Sells (J11, J26, J36, J37): the order form and its items through the create controller, the
''' grid's jobs through the order view controller, mail through the SMTP sink.
''' </summary>
Public Class SellTests

    Public Sub New()
        TestDatabase.Use()
    End Sub

    <Fact>
    Public Sub CreatesAnOrderWithTwoItems()
        Dim Controller As New SellCreateController
        Dim Key As Object() = Nothing
        AddHandler Controller.SelectRequest, Sub(PrimaryKey) Key = PrimaryKey

        Answer(Of SellForm)(AddressOf Controller.Create, Sub(Form)
                                                             AddItem(Form.AddBlankButton, "Kolo", 1210)
                                                             AddItem(Form.AddBlankButton, "Zvonek", 121)
                                                             Form.tsbOK.PerformClick()
                                                         End Sub)

        Using DB As New RalvaroContext
            Dim Sell = DB.Sell.Find(Key)
            Try
                Assert.Equal({"Kolo", "Zvonek"}, Sell.ItemCollection.OrderBy(Function(x) x.Sequence).Select(Function(x) x.Title))
                Assert.Equal(1331D, Sell.Price)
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
            WithGrid({Id}, Sub(Bar) Answer(Of frmSelectListSpecification)(Sub() Click(Bar, "Stav"), Sub(Form)
                                                                                                         Dim List = DirectCast(Form.Controls.Find("lbItems", True).First(), ListBox)
                                                                                                         Offered = List.Items.Cast(Of SellStatus).Select(Function(x) x.Value).ToList()
                                                                                                         List.SelectedIndex = Offered.IndexOf("Potvrzená")
                                                                                                         Form.DialogResult = DialogResult.OK
                                                                                                     End Sub))
            Using DB As New RalvaroContext
                Assert.Equal({"Potvrzená", "Zaplacená", "Stornovaná"}, Offered)
                Assert.Equal(2S, DB.Sell.Find(Id).IdStatus)
            End Using
        Finally
            Delete(Id)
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
    Private Shared Sub AddItem(Button As ToolStripItem, Title As String, Price As Decimal)
        Answer(Of Forms.Sell.ItemForm)(AddressOf Button.PerformClick, Sub(ItemForm)
                                                                          ItemForm.TitleTextBox.Text = Title
                                                                          Dim PriceBox As Object = ItemForm.Controls.Find("PriceTextBox", True).First()
                                                                          PriceBox.Value = Price
                                                                          ItemForm.ValidateChildren()
                                                                          ItemForm.tsbOK.PerformClick()
                                                                      End Sub)
    End Sub

    ''' <summary>
    ''' Runs Act with the order module's toolbar over a grid showing the orders Ids, all selected.
    ''' </summary>
    Private Shared Sub WithGrid(Ids As IEnumerable(Of Integer), Act As Action(Of ToolStrip))
        Using Window As New Form, Grid As New DataGridControl With {.Dock = DockStyle.Fill}
            Window.Controls.Add(Grid)
            Window.Show()
            TestDatabase.Settings.SearchEnabled = False
            Dim Controller As New Controllers.ViewController(Grid, False)
            Dim Bar As ToolStrip = Nothing
            AddHandler Controller.Loaded, Sub(e) Bar = e.ToolBar
            Controller.Load("sell")
            Controller.AddConstraint(New Constraint($"Id IN ({String.Join(",", Ids)})"))
            Controller.NavigateFirst()
            Grid.GridView.SelectAll()
            Act(Bar)
        End Using
    End Sub

    ''' <summary>
    ''' Clicks the toolbar item (or drop-down item) with that text.
    ''' </summary>
    Private Shared Sub Click(Bar As ToolStrip, Text As String)
        Dim Find As Func(Of ToolStripItemCollection, ToolStripItem) = Function(Items) Items.Cast(Of ToolStripItem).Select(Function(x) If(x.Text = Text, x, If(TypeOf x Is ToolStripDropDownItem, Find(DirectCast(x, ToolStripDropDownItem).DropDownItems), Nothing))).FirstOrDefault(Function(x) x IsNot Nothing)
        Find(Bar.Items).PerformClick()
    End Sub

    Private Shared Sub Delete(Id As Integer)
        Using DB As New RalvaroContext
            DB.Database.ExecuteSqlCommand("DELETE FROM sell_item_vat WHERE Id IN (SELECT Id FROM sell_item WHERE IdSell = @p0); DELETE FROM sell WHERE Id = @p0", Id)
        End Using
    End Sub

    ''' <summary>
    ''' Runs Action, which opens a modal window; the first window of type T is handed to Reply,
    ''' which closes it.
    ''' </summary>
    Private Shared Sub Answer(Of T As Form)(Action As Action, Reply As Action(Of T))
        Dim Replied = False
        Using Timer As New Timer With {.Interval = 300}
            AddHandler Timer.Tick, Sub()
                                       Dim Window = Application.OpenForms.OfType(Of T).FirstOrDefault()
                                       If Window IsNot Nothing AndAlso Not Replied Then
                                           Replied = True
                                           Reply(Window)
                                       End If
                                   End Sub
            Timer.Start()
            Action.Invoke()
        End Using
    End Sub

End Class
