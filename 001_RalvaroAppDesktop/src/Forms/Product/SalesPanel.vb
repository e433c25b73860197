' Shows a product's buy items and sell items in two grids bound directly to the product's
' collections, and lets the user add, edit and remove entries through dialog controllers. LoadData
' must run first, because it stores the product and context, builds both controllers on that
' context and binds the grids that every toolbar handler uses. Buy items follow one of two paths
' depending on the product's AllowUnit flag. Sell items always go through the sell dialog. Add and
' edit always raise ReloadDetailRequest so the owner can refresh its detail view, and remove
' raises it only when a row was selected.
Imports Ralvaro.App.Desktop.Helpers
Imports Ralvaro.App.Desktop.Controllers
Imports Ralvaro.Model
Imports Ralvaro.Model.Extensions
Imports Ralvaro.Platform.Database
Imports Ralvaro.Platform.Database.Factories
Imports Context = Ralvaro.Platform.Database.Context

Namespace Forms.Product
Friend Class SalesPanel

    Private DB As Context

    Private Product As Ralvaro.Platform.Database.Product

    Private BuyItemController As Form.BuyItemFormController

    Private SellItemController As Form.SellItemFormController

    Private ReadOnly SellItemFactory As New SellItemFactory()

    Public Event SuppressReturnRequest()

    Public Event ReleaseReturnRequest()

    Public Event ReloadDetailRequest()

    ''' <summary>
    ''' Both grids share one view provider, and each is bound through a BindingListView over the
    ''' product's own collection. This means adding or removing on those collections is what changes
    ''' the grid contents.
    ''' </summary>
    Public Sub LoadData(
                       ByVal Product As Ralvaro.Platform.Database.Product,
                       ByVal DB As Context
                       )
        Me.DB = DB
        Me.Product = Product

        BuyItemController = New Form.BuyItemFormController(DB)
        SellItemController = New Form.SellItemFormController(DB)

        Dim ViewProvider As New RalvaroViewProvider()
        Me.BuyDGV.ViewProvider = ViewProvider
        Me.SellDGV.ViewProvider = ViewProvider

        Me.BuyDGV.AutoGenerateColumns = False
        Me.BuyDGV.DataSource = New Equin.ApplicationFramework.BindingListView(Of Ralvaro.Platform.Database.BuyItem)(Product.BuyItemCollection)
        Me.SellDGV.AutoGenerateColumns = False
        Me.SellDGV.DataSource = New Equin.ApplicationFramework.BindingListView(Of Ralvaro.Platform.Database.SellItem)(Product.SellItemCollection)

        ' LoadView here pairs with SaveView in SaveData, so grid view state is restored on load
        ' and stored on save.
        BuyDGV.LoadView()
        SellDGV.LoadView()
    End Sub

    Public Sub SaveData()
        BuyDGV.SaveView()
        SellDGV.SaveView()
    End Sub

    Private Sub tsbBuyAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbBuyAdd.Click
        ' With AllowUnit set, the generic related-form helper handles the whole add. Otherwise a
        ' new buy item is created, loaded with the product and shown in the buy dialog.
        If Me.Product.AllowUnit Then
            BasicGridViewHelper.AddRelatedForm(
                "product",
                "buy_item",
                Product,
                DB,
                BuyDGV,
                False
            )
        Else
            Dim Item = DirectCast(CreateEntity("buy_item", DB), ILoadable)
            Item.Load("product", Product, DB)
            If BuyItemController.Show(CType(Item, BuyItem), Form.BuyItemFormController.SourceType.Product) = DialogResult.OK Then
                ' The item is attached to the product only on OK, so a cancelled dialog leaves the
                ' product's collection unchanged.
                AddRelatedEntity("product", "buy_item", Me.Product, Item)
                BasicGridViewHelper.SelectEntity(BuyDGV, Item)
            End If
        End If

        ' Raised even when the dialog was cancelled.
        RaiseEvent ReloadDetailRequest()
    End Sub

    Private Sub tsbBuyEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbBuyEdit.Click,
                                                                                                     BuyDGV.DoubleClick
        If Me.Product.AllowUnit Then
            BasicGridViewHelper.EditRelatedForm(
                "buy_item",
                DB,
                BuyDGV
            )
        Else
            ' Without a selected row, nothing is shown and the grid is not refreshed.
            Dim Item = BasicGridViewHelper.GetSelectedEntity(Of BuyItem)(Me.BuyDGV)
            If Item IsNot Nothing Then
                BuyItemController.Show(Item, Form.BuyItemFormController.SourceType.Product)
                Me.BuyDGV.RefreshView()
            End If
        End If

        RaiseEvent ReloadDetailRequest()
    End Sub

    Private Sub tsbBuyRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbBuyRemove.Click
        Dim Item = BasicGridViewHelper.GetSelectedEntity(Of BuyItem)(Me.BuyDGV)
        If Item IsNot Nothing Then
            ' The item is removed from the product's collection and from the context's local buy
            ' item set, which keeps the bound grid and the context in step.
            Me.Product.BuyItemCollection.Remove(Item)
            Me.DB.BuyItem.Local.Remove(Item)

            RaiseEvent ReloadDetailRequest()
        End If
    End Sub

    Private Sub tsbSellAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSellAdd.Click
        ' Sell items come from the factory seeded with the current product and context, not from
        ' CreateEntity.
        Dim Item = SellItemFactory.Create(Me.Product, DB)
        If SellItemController.Show(Item, Form.SellItemFormController.SourceType.Product) = DialogResult.OK Then
            AddRelatedEntity("product", "sell_item", Me.Product, Item)
            BasicGridViewHelper.SelectEntity(SellDGV, Item)
        End If

        RaiseEvent ReloadDetailRequest()
    End Sub

    Private Sub tsbSellEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSellEdit.Click,
                                                                                                      SellDGV.DoubleClick
        Dim Item = BasicGridViewHelper.GetSelectedEntity(Of SellItem)(Me.SellDGV)
        If Item IsNot Nothing Then
            ' The dialog result is ignored, and the grid is refreshed whether the user confirmed
            ' or cancelled.
            SellItemController.Show(Item, Form.SellItemFormController.SourceType.Product)
            Me.SellDGV.RefreshView()
        End If

        RaiseEvent ReloadDetailRequest()
    End Sub

    Private Sub tsbSellRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSellRemove.Click
        Dim Item = BasicGridViewHelper.GetSelectedEntity(Of SellItem)(Me.SellDGV)
        If Item IsNot Nothing Then
            ' This mirrors buy removal: the item leaves both the product's sell collection and the
            ' context's local sell item set.
            Me.Product.SellItemCollection.Remove(Item)
            Me.DB.SellItem.Local.Remove(Item)

            RaiseEvent ReloadDetailRequest()
        End If
    End Sub

End Class
End Namespace
