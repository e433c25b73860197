' Shows the buys that involve one product, taking each buy from the product's buy items, and
' routes toolbar and double-click actions to three handlers. The create and modify handlers report
' back through RefreshRequest and SelectRequest, which this controller answers by reloading the
' list and selecting the affected buy. The remove handler only asks for a reload. Add starts a buy
' from the product itself, while Copy starts one from the selected buy.
Namespace Controllers.Form.Collection.Interim.Product
    Friend Class BuyCollectionFormController
        Inherits Ralvaro.App.Desktop.Controllers.Form.Collection.Interim.BuyCollectionFormController(Of Ralvaro.Platform.Database.Product)

        Private ReadOnly EntityCreateHandler As Controllers.Collection.Entity.Product.BuyCreateHandler
        Private ReadOnly EntityModifyHandler As Controllers.Collection.Entity.BuyModifyHandler
        Private ReadOnly EntityRemoveHandler As Controllers.Collection.EntityRemoveHandler(Of Model.BuyBase)

        Protected Overrides ReadOnly Property Text As String
            Get
                Return "Nákupy ke zboží"
            End Get
        End Property

        ''' <summary>
        ''' Each handler is created before its events are hooked, and double-clicking a row opens
        ''' the same modify path as the Edit button.
        ''' </summary>
        Public Sub New(ByVal DB As Ralvaro.Platform.Database.Context)
            MyBase.New(DB)

            EntityCreateHandler = New Controllers.Collection.Entity.Product.BuyCreateHandler(DB)
            EntityModifyHandler = New Controllers.Collection.Entity.BuyModifyHandler(DB)
            EntityRemoveHandler = New Controllers.Collection.EntityRemoveHandler(Of Model.BuyBase)(DB)

            'Button Create
            AddHandler EntityCreateHandler.RefreshRequest, AddressOf RefreshView
            AddHandler EntityCreateHandler.SelectRequest, AddressOf SelectEntity

            'Button Modify
            AddHandler EntityModifyHandler.RefreshRequest, AddressOf RefreshView
            AddHandler EntityModifyHandler.SelectRequest, AddressOf SelectEntity

            'Button Remove
            AddHandler EntityRemoveHandler.RefreshRequest, AddressOf RefreshView

            'Double click
            AddHandler EntityDoubleClicked, AddressOf EntityModifyHandler.Modify
        End Sub

        Protected Overrides Function GetModel() As ICollection(Of Ralvaro.Platform.Database.Buy)
            ' Items with no buy are skipped and Distinct folds repeats, so three items spread over
            ' two buys give two rows.
            Return (From x In Source.BuyItemCollection Where x.Buy IsNot Nothing Select x.Buy).Distinct().ToList()
        End Function

#Region "ToolBar"
        Private Sub ToolBar_AddRequest(sender As Object, e As EventArgs) Handles ToolBar.AddRequest
            ' Passes the product, not a buy, as the starting point for the new record.
            EntityCreateHandler.Create(Source)
        End Sub

        Private Sub ToolBar_CopyRequest(sender As Object, e As EventArgs) Handles ToolBar.CopyRequest
            Dim Model As Ralvaro.Platform.Database.Buy = GetSelectedEntity()

            ' With nothing selected, Copy does nothing.
            If Model IsNot Nothing Then
                EntityCreateHandler.Create(Model)
            End If
        End Sub

        Private Sub ToolBar_EditRequest(sender As Object, e As EventArgs) Handles ToolBar.EditRequest
            Dim Model As Ralvaro.Platform.Database.Buy = GetSelectedEntity()

            If Model IsNot Nothing Then
                EntityModifyHandler.Modify(Model)
            End If
        End Sub

        Private Sub ToolBar_RemoveRequest(sender As Object, e As EventArgs) Handles ToolBar.RemoveRequest
            EntityRemoveHandler.Remove(GetSelectedEntities())
        End Sub
#End Region
    End Class
End Namespace
