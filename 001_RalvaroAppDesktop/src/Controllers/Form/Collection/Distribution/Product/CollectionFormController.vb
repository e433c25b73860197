' Provides the buy and sell list controllers for a set of products, each filling in the Add action
' that its generic base leaves abstract. Adding builds one new document with one item line per
' product in Source and opens it in a form dialog. Only on OK is the document registered with the
' context and the shown collection, then refreshed and selected. The window caption comes in
' through the constructor.
Imports System.Data.Entity
Imports Ralvaro.Platform.Database
Imports Ralvaro.Platform.Database.Extensions
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.App.Desktop.Forms.Collection
Imports Ralvaro.App.Desktop.Controllers.Form
Imports Ralvaro.App.Desktop.Controllers.Collection
Imports Ralvaro.App.Desktop.Controllers.Collection.Entity
Imports Ralvaro.App.Desktop.Extensions
Imports Ralvaro.App.Desktop.Model
Imports Ralvaro.App.Desktop.Adapters
Imports Ralvaro.App.Desktop.ViewModels

Namespace Controllers.Form.Collection.Distribution.Product

    Friend Class BuyCollectionFormController
        Inherits Distribution.BuyCollectionFormController(Of Ralvaro.Platform.Database.Product)

        Public Sub New(Text As String, DB As Context)
            MyBase.New(DB)
            Me._Text = Text
            Me.ModelFactory = New Factories.BuyFactory
            Me.BuyFormController = New BuyFormController(DB)
        End Sub

        Private ReadOnly _Text As String
        Private ReadOnly ModelFactory As Factories.BuyFactory
        Private ReadOnly BuyFormController As BuyFormController

        Protected Overrides ReadOnly Property Text As String
            Get
                Return Me._Text
            End Get
        End Property

        ''' <summary>
        ''' For example, with three products in Source the new buy gets three items. Each is linked
        ''' to its product by Id and by reference, titled from GetTitle, priced at LastBuyPrice and
        ''' set to quantity 1. Cancelling the dialog drops the buy without adding it to DB.Buy or to
        ''' the collection.
        ''' </summary>
        Protected Overrides Sub ToolBar_AddRequest(sender As Object, e As EventArgs)
            Dim NewEntity As Ralvaro.Platform.Database.Buy = Me.ModelFactory.Create(Me.DB)
            For Each item As Ralvaro.Platform.Database.Product In Me.Source
                Dim buyItem As BuyItem = DB.BuyItem.Create()
                buyItem.IdProduct = item.Id
                buyItem.Product = item
                buyItem.Buy = NewEntity
                buyItem.Title = item.GetTitle()
                buyItem.Price = item.LastBuyPrice
                buyItem.QuantityWithoutUnit = 1
                NewEntity.ItemCollection.Add(buyItem)
            Next
            If Me.BuyFormController.ShowDialog(NewEntity) <> DialogResult.OK Then Return
            Me.DB.Buy.Add(NewEntity)
            Me.Collection.Add(NewEntity)
            ' MyBase reaches the generic base's RefreshView, which also re-enables copy, edit and
            ' remove now that the collection holds at least one buy.
            MyBase.RefreshView()
            Me.SelectEntity(NewEntity)
        End Sub

    End Class

    Friend Class SellCollectionFormController
        Inherits Distribution.SellCollectionFormController(Of Ralvaro.Platform.Database.Product)

        Public Sub New(Text As String, DB As Context)
            MyBase.New(DB)
            Me._Text = Text
        End Sub

        Private ReadOnly _Text As String
        Private ReadOnly _SellItemFactory As New Factories.SellItemFactory

        Protected Overrides ReadOnly Property Text As String
            Get
                Return Me._Text
            End Get
        End Property

        ''' <summary>
        ''' The item factory builds one sell line per product in Source, and each line is linked
        ''' back to the new sell. As with buys, nothing is added to DB.Sell or to the collection
        ''' unless the dialog returns OK.
        ''' </summary>
        Protected Overrides Sub ToolBar_AddRequest(sender As Object, e As EventArgs)
            Dim NewSell As Ralvaro.Platform.Database.Sell = Me.SellFactory.Create(DB)
            For Each Item As Ralvaro.Platform.Database.Product In Me.Source
                Dim SellItem As SellItem = Me._SellItemFactory.Create(Item, DB)
                SellItem.Sell = NewSell
                NewSell.ItemCollection.Add(SellItem)
            Next
            If Me.SellFormController.ShowDialog(NewSell) <> DialogResult.OK Then Return
            Me.DB.Sell.Add(NewSell)
            Me.Collection.Add(NewSell)
            MyBase.RefreshView()
            Me.SelectEntity(NewSell)
        End Sub

    End Class

End Namespace
