' Lists the parcels of one order and routes Add, Edit, Remove and double click to three handlers.
' The create and modify handlers raise RefreshRequest and SelectRequest, so the list reloads and
' the new or changed parcel becomes selected. The remove handler only triggers a reload. Unlike
' the product controllers, this one has no Copy action.
Namespace Controllers.Form.Collection.Interim.Sell
    Friend Class ParcelCollectionFormController
        Inherits Ralvaro.App.Desktop.Controllers.Form.Collection.Interim.ParcelCollectionFormController(Of Ralvaro.Platform.Database.Sell)

        Private ReadOnly CreateController As Controllers.Collection.Entity.Sell.ParcelCreateHandler
        Private ReadOnly ModifyController As Controllers.Collection.Entity.ParcelModifyHandler
        Private ReadOnly RemoveController As Controllers.Collection.EntityRemoveHandler(Of Ralvaro.Platform.Database.Parcel)

        Protected Overrides ReadOnly Property Text As String
            Get
                Return "Zásilky k objednávce"
            End Get
        End Property

        ''' <summary>
        ''' Each handler receives the same database context as the form, and double click opens the
        ''' same modify path as Edit.
        ''' </summary>
        Public Sub New(ByVal DB As Ralvaro.Platform.Database.Context)
            MyBase.New(DB)

            CreateController = New Controllers.Collection.Entity.Sell.ParcelCreateHandler(DB)
            ModifyController = New Controllers.Collection.Entity.ParcelModifyHandler(DB)
            RemoveController = New Controllers.Collection.EntityRemoveHandler(Of Ralvaro.Platform.Database.Parcel)(DB)

            'Button Create
            AddHandler CreateController.RefreshRequest, AddressOf RefreshView
            AddHandler CreateController.SelectRequest, AddressOf SelectEntity

            'Button Modify
            AddHandler ModifyController.RefreshRequest, AddressOf RefreshView
            AddHandler ModifyController.SelectRequest, AddressOf SelectEntity

            'Button Remove
            AddHandler RemoveController.RefreshRequest, AddressOf RefreshView

            'Double click
            AddHandler EntityDoubleClicked, AddressOf ModifyController.Modify
        End Sub

        Protected Overrides Function GetModel() As ICollection(Of Ralvaro.Platform.Database.Parcel)
            ' Parcels come straight from the order, with no filtering.
            Return Source.ParcelCollection
        End Function

#Region "Event handlers for ToolBar"
        Private Sub ToolBar_AddRequest(ByVal sender As Object, ByVal e As EventArgs) Handles ToolBar.AddRequest
            ' The order itself is the source for a new parcel.
            CreateController.Create(Source)
        End Sub

        Private Sub ToolBar_EditRequest(ByVal sender As Object, ByVal e As EventArgs) Handles ToolBar.EditRequest
            Dim Model As Ralvaro.Platform.Database.Parcel = GetSelectedEntity()

            ' A click with no selected row is ignored.
            If Model IsNot Nothing Then
                ModifyController.Modify(Model)
            End If
        End Sub

        Private Sub ToolBar_RemoveRequest(ByVal sender As Object, ByVal e As EventArgs) Handles ToolBar.RemoveRequest
            ' Every selected parcel is passed at once to the remove handler.
            RemoveController.Remove(GetSelectedEntities())
        End Sub
#End Region
    End Class
End Namespace
