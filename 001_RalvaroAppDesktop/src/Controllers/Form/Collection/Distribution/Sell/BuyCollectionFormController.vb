Imports Ralvaro.Platform.Database

Namespace Controllers.Form.Collection.Distribution.Sell

    ''' <summary>
    ''' Buy list whose source records are orders. Adding starts one purchase holding the product
    ''' items of all of them.
    ''' </summary>
    Friend Class BuyCollectionFormController
        Inherits Distribution.BuyCollectionFormController(Of Ralvaro.Platform.Database.Sell)

        Public Sub New(Text As String, DB As Context)
            MyBase.New(DB)
            Me._Text = Text
            ' One buy editor is made here and reused for every add.
            Me.BuyFormController = New BuyFormController(DB)
        End Sub

        Private ReadOnly _Text As String
        Private ReadOnly ModelFactory As New Factories.BuyFactory
        Private ReadOnly BuyFormController As BuyFormController

        Protected Overrides ReadOnly Property Text As String
            Get
                Return Me._Text
            End Get
        End Property

        Protected Overrides Sub ToolBar_AddRequest(sender As Object, e As EventArgs)
            Dim NewEntity As Ralvaro.Platform.Database.Buy = Me.ModelFactory.Create(Me.DB)
            ' Items of all source orders are flattened, and items without a product are skipped.
            ' Example: orders with 2 and 3 items, one of them postage, give a purchase of 4 items;
            ' the same product in two orders gives two lines, not one merged line.
            For Each Item As SellItem In Me.Source.SelectMany(Function(x) x.ItemCollection).Where(Function(x) x.Product IsNot Nothing)
                Dim BuyItem As BuyItem = DB.BuyItem.Create()
                BuyItem.IdProduct = Item.IdProduct
                BuyItem.Product = Item.Product
                BuyItem.Buy = NewEntity
                BuyItem.Title = Item.Title
                ' Priced at the product's last buy price, not at the sell price.
                BuyItem.Price = Item.Product.LastBuyPrice
                ' CShort throws OverflowException on a quantity above 32767.
                BuyItem.QuantityWithoutUnit = CShort(Item.Quantity)
                NewEntity.ItemCollection.Add(BuyItem)
            Next
            ' Cancelling leaves the new buy out of both the context and the list.
            If Me.BuyFormController.ShowDialog(NewEntity) <> DialogResult.OK Then Return
            Me.DB.Buy.Add(NewEntity)
            Me.Collection.Add(NewEntity)
            MyBase.RefreshView()
            ' The list is refreshed first so the new buy has a row to select.
            Me.SelectEntity(NewEntity)
        End Sub

    End Class

End Namespace
