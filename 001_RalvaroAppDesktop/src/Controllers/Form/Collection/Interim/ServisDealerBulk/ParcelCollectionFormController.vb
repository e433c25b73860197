' Handles the parcel list of a DealerServisBulk record and maps toolbar add, edit and remove
' requests onto three handlers that share this controller's database context. Completed actions
' come back as RefreshRequest, which reruns RefreshView, and as SelectRequest from create and
' modify, which reaches SelectEntity. Through this loop, the list stays current and can select the
' parcel concerned. Double-clicking a parcel calls the modify handler directly.
Namespace Controllers.Form.Collection.Interim.ServisDealerBulk

    Friend Class ParcelCollectionFormController
        Inherits Form.Collection.Interim.ParcelCollectionFormController(Of Ralvaro.Platform.Database.DealerServisBulk)

        Private ReadOnly CreateController As Controllers.Collection.Entity.ServisDealerBulk.ParcelCreateHandler
        Private ReadOnly ModifyController As Controllers.Collection.Entity.ParcelModifyHandler
        ''' <summary>
        ''' A generic entity remove handler, typed to Parcel, performs deletions.
        ''' </summary>
        Private ReadOnly RemoveController As Controllers.Collection.EntityRemoveHandler(Of Ralvaro.Platform.Database.Parcel)

        Protected Overrides ReadOnly Property Text As String
            Get
                Return "Zásilky k hromadné reklamaci"
            End Get
        End Property

        Public Sub New(DB As Ralvaro.Platform.Database.Context)
            MyBase.New(DB)
            CreateController = New Controllers.Collection.Entity.ServisDealerBulk.ParcelCreateHandler(DB)
            ModifyController = New Controllers.Collection.Entity.ParcelModifyHandler(DB)
            RemoveController = New Controllers.Collection.EntityRemoveHandler(Of Ralvaro.Platform.Database.Parcel)(DB)

            ' This wiring requires the handlers built above. Removal is the only action that just
            ' refreshes without selecting.
            AddHandler CreateController.RefreshRequest, AddressOf RefreshView
            AddHandler CreateController.SelectRequest, AddressOf SelectEntity
            AddHandler ModifyController.RefreshRequest, AddressOf RefreshView
            AddHandler ModifyController.SelectRequest, AddressOf SelectEntity
            AddHandler RemoveController.RefreshRequest, AddressOf RefreshView
            AddHandler EntityDoubleClicked, AddressOf ModifyController.Modify
        End Sub

        Protected Overrides Function GetModel() As ICollection(Of Ralvaro.Platform.Database.Parcel)
            Return Source.ParcelCollection
        End Function

        Private Sub ToolBar_AddRequest(sender As Object, e As EventArgs) Handles ToolBar.AddRequest
            ' The bulk dealer create handler is given the DealerServisBulk record as the owner of
            ' the new parcel.
            CreateController.Create(Source)
        End Sub

        Private Sub ToolBar_EditRequest(sender As Object, e As EventArgs) Handles ToolBar.EditRequest
            ' When no parcel is selected, the edit request has no effect.
            Dim Entity = GetSelectedEntity()
            If Entity IsNot Nothing Then
                ModifyController.Modify(Entity)
            End If
        End Sub

        Private Sub ToolBar_RemoveRequest(sender As Object, e As EventArgs) Handles ToolBar.RemoveRequest
            RemoveController.Remove(GetSelectedEntities)
        End Sub

    End Class

End Namespace
