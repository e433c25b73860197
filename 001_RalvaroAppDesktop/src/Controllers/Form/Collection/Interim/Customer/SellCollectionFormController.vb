' List controllers for a customer's sells and parcels. Each reads its rows straight from the
' customer held in Source and connects create, modify and remove handler objects to the toolbar.
' Every handler's RefreshRequest event refreshes the view. The create and modify handlers also
' raise SelectRequest, so the affected entity gets selected. A double-click on a row edits it just
' as the edit button does.
Imports Ralvaro.App.Desktop.Controllers.Collection.Entity
Imports Ralvaro.App.Desktop.Controllers.Collection.Entity.Customer

Namespace Controllers.Form.Collection.Interim.Customer
Friend Class SellCollectionFormController
    Inherits Interim.SellCollectionFormController(Of Ralvaro.Platform.Database.Customer)

    Private ReadOnly CreateController As New SellCreateHandler(DB)
    Private ReadOnly ModifyController As New Controllers.Collection.Entity.SellModifyHandler(DB)
    ''' <summary>
    ''' The remove handler is typed on Model.SellBase, not on the Sell rows listed here.
    ''' </summary>
    Private ReadOnly RemoveController As New Controllers.Collection.EntityRemoveHandler(Of Model.SellBase)(DB)

    Protected Overrides ReadOnly Property Text() As String
        Get
            Return "Objednávky zákazníka"
        End Get
    End Property

    Sub New(ByVal DB As Ralvaro.Platform.Database.Context)
        MyBase.New(DB)

        AddHandler CreateController.RefreshRequest, AddressOf Me.RefreshView
        AddHandler CreateController.SelectRequest, AddressOf Me.SelectEntity

        AddHandler ModifyController.RefreshRequest, AddressOf Me.RefreshView
        AddHandler ModifyController.SelectRequest, AddressOf Me.SelectEntity

        AddHandler RemoveController.RefreshRequest, AddressOf Me.RefreshView

        ' A double-click passes the clicked entity directly to Modify, without the Nothing check
        ' that the edit button performs.
        AddHandler EntityDoubleClicked, AddressOf ModifyController.Modify
    End Sub

    Protected Overrides Function GetModel() As ICollection(Of Ralvaro.Platform.Database.Sell)
        ' The list is exactly the customer's SellCollection, with no filtering or ordering applied
        ' here.
        Return Me.Source.SellCollection
    End Function

    Private Sub ToolBar_AddRequest(Sender As Object, E As EventArgs) Handles ToolBar.AddRequest
        ' New sells are created for the current customer. The handler's events then refresh the
        ' view and select the new entity.
        CreateController.Create(Me.Source)
    End Sub

    Private Sub ToolBar_EditRequest(Sender As Object, E As EventArgs) Handles ToolBar.EditRequest
        Dim Entity = GetSelectedEntity()
        If Object.ReferenceEquals(Entity, Nothing) Then
            Return
        End If
        ModifyController.Modify(Entity)
    End Sub

    Private Sub ToolBar_RemoveRequest(Sender As Object, E As EventArgs) Handles ToolBar.RemoveRequest
        ' Only the selected entities are passed, unlike the distribution controllers, which also
        ' hand over the list collection.
        RemoveController.Remove(GetSelectedEntities())
    End Sub
End Class

Friend Class ParcelCollectionFormController
    Inherits Interim.ParcelCollectionFormController(Of Ralvaro.Platform.Database.Customer)

    Private ReadOnly CreateController As New ParcelCreateHandler(DB)
    Private ReadOnly ModifyController As New Controllers.Collection.Entity.ParcelModifyHandler(DB)
    Private ReadOnly RemoveController As New Controllers.Collection.EntityRemoveHandler(Of Ralvaro.Platform.Database.Parcel)(DB)

    Protected Overrides ReadOnly Property Text() As String
        Get
            Return "Zásilky zákazníka"
        End Get
    End Property

    Sub New(DB As Ralvaro.Platform.Database.Context)
        MyBase.New(DB)

        AddHandler CreateController.RefreshRequest, AddressOf Me.RefreshView
        AddHandler CreateController.SelectRequest, AddressOf Me.SelectEntity

        AddHandler ModifyController.RefreshRequest, AddressOf Me.RefreshView
        AddHandler ModifyController.SelectRequest, AddressOf Me.SelectEntity

        AddHandler RemoveController.RefreshRequest, AddressOf Me.RefreshView

        ' Same double-click rule as for sells: the clicked parcel goes straight to Modify.
        AddHandler EntityDoubleClicked, AddressOf ModifyController.Modify
    End Sub

    Protected Overrides Function GetModel() As ICollection(Of Ralvaro.Platform.Database.Parcel)
        ' Rows come from the customer's ParcelCollection as they are.
        Return Me.Source.ParcelCollection
    End Function

    Private Sub ToolBar_AddRequest(sender As Object, e As EventArgs) Handles ToolBar.AddRequest
        CreateController.Create(Me.Source)
    End Sub

    Private Sub ToolBar_EditRequest(sender As Object, e As EventArgs) Handles ToolBar.EditRequest
        Dim Entity = GetSelectedEntity()
        If Object.ReferenceEquals(Entity, Nothing) Then
            Return
        End If
        ModifyController.Modify(Entity)
    End Sub

    Private Sub ToolBar_RemoveRequest(sender As Object, e As EventArgs) Handles ToolBar.RemoveRequest
        RemoveController.Remove(GetSelectedEntities())
    End Sub
End Class
End Namespace
