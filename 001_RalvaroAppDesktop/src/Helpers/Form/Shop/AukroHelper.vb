' Lets the user choose one of AllowedShipments, then builds a related entity of RelatedEntityType
' loaded with both that shipment and Entity, and edits it in ShipmentUsageForm. Only when that
' dialog returns OK is the new entity attached to Entity and selected in Grid. If the selection or
' the dialog is cancelled, Entity gets no new related entity.
Imports Ralvaro.Model
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.App.Desktop.Forms.Shop.Aukro

Namespace Helpers.Form.Shop

  Friend Class AukroHelper

#Region "Public"

    Public Shared Sub AddShipment(EntityType As String, RelatedEntityType As String, Entity As Object, AllowedShipments As IList, Grid As BasicGridView, DB As Context)

      Dim IntegrationAukroShipment = (New SelectBasicForm("integration_aukro_shipment", AllowedShipments)).GetSelectedEntity(Of Ralvaro.Platform.Database.IntegrationAukroShipment)()
      If IntegrationAukroShipment IsNot Nothing Then
        Dim LoadableEntity = CType(Common.CreateEntity(RelatedEntityType, DB), ILoadable)
        LoadableEntity.Load("integration_aukro_shipment", IntegrationAukroShipment, DB)
        LoadableEntity.Load(EntityType, Entity, DB)
        If (New ShipmentUsageForm With {
            .Database = DB,
            .DataSource = LoadableEntity}).ShowDialog() = DialogResult.OK Then
          Common.AddRelatedEntity(EntityType, RelatedEntityType, Entity, LoadableEntity)
          BasicGridViewHelper.SelectEntity(Grid, LoadableEntity)
        End If
      End If

    End Sub

#End Region

  End Class

End Namespace
