' Shows the orders that include one product, gathered from the product's sell items, and routes
' toolbar and double-click actions to create, modify and remove handlers. After a handler
' finishes, its RefreshRequest reloads the list. Its SelectRequest, raised only by the create and
' modify handlers, moves the selection to the affected order. Add builds a new order from the
' product, Copy builds one from the selected order, and Edit and double click both open the modify
' handler.
Namespace Controllers.Form.Collection.Interim.Product
    Friend Class SellCollectionFormController
        Inherits Ralvaro.App.Desktop.Controllers.Form.Collection.Interim.SellCollectionFormController(Of Ralvaro.Platform.Database.Product)

        Private ReadOnly EntityCreateHandler As Controllers.Collection.Entity.Product.SellCreateHandler
        Private ReadOnly EntityModifyHandler As Controllers.Collection.Entity.SellModifyHandler
        Private ReadOnly EntityRemoveHandler As Controllers.Collection.EntityRemoveHandler(Of Model.SellBase)

        Protected Overrides ReadOnly Property Text As String
            Get
                Return "Objednávky ke zboží"
            End Get
        End Property

        ''' <summary>
        ''' Each handler is built first and its events are bound afterwards, and double click is
        ''' bound straight to the modify handler's Modify.
        ''' </summary>
        Public Sub New(ByVal DB As Ralvaro.Platform.Database.Context)
            MyBase.New(DB)

            EntityCreateHandler = New Controllers.Collection.Entity.Product.SellCreateHandler(DB)
            EntityModifyHandler = New Controllers.Collection.Entity.SellModifyHandler(DB)
            EntityRemoveHandler = New Controllers.Collection.EntityRemoveHandler(Of Model.SellBase)(DB)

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

        Protected Overrides Function GetModel() As ICollection(Of Ralvaro.Platform.Database.Sell)
            ' Items without an order are dropped and Distinct keeps each order once, so four items
            ' from one order give one row.
            Return (From x In Source.SellItemCollection Where x.Sell IsNot Nothing Select x.Sell).Distinct().ToList()
        End Function

#Region "ToolBar"
        Private Sub ToolBar_AddRequest(sender As Object, e As EventArgs) Handles ToolBar.AddRequest
            EntityCreateHandler.Create(Source)
        End Sub

        Private Sub ToolBar_CopyRequest(sender As Object, e As EventArgs) Handles ToolBar.CopyRequest
            Dim Model As Ralvaro.Platform.Database.Sell = GetSelectedEntity()

            ' Copy and Edit both ignore the click when no row is selected.
            If Model IsNot Nothing Then
                EntityCreateHandler.Create(Model)
            End If
        End Sub

        Private Sub ToolBar_EditRequest(sender As Object, e As EventArgs) Handles ToolBar.EditRequest
            Dim Model As Ralvaro.Platform.Database.Sell = GetSelectedEntity()

            If Model IsNot Nothing Then
                EntityModifyHandler.Modify(Model)
            End If
        End Sub

        Private Sub ToolBar_RemoveRequest(sender As Object, e As EventArgs) Handles ToolBar.RemoveRequest
            ' All selected rows go to the remove handler in one call.
            EntityRemoveHandler.Remove(GetSelectedEntities())
        End Sub
#End Region
    End Class
End Namespace
