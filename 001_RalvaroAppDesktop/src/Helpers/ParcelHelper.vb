' AddBarcode opens its own RalvaroContext and resolves the grid's selected row as an IParcel. It
' passes the entity to the form-level ParcelHelper.AddBarcode, then saves the context before
' disposing it. The private functions resolve the parcel and its unit, creating a unit when the
' parcel has none.
Namespace Helpers

  Friend Class ParcelHelper

    Public Shared Sub AddBarcode(EntityType As String, Grid As DataGridView)

      Using DB As New RalvaroContext
        Dim Entity = AdvancedGridViewHelper.GetSelectedEntity(Of Ralvaro.Platform.Database.IParcel)(EntityType, DB, Grid)
        If Entity IsNot Nothing Then Form.ParcelHelper.AddBarcode(Entity, EntityType, DB)
        ' Changes are saved even when no row was selected.
        DB.SaveChanges()
      End Using

    End Sub

    Private Shared Function CreateParcelUnit(Parcel As Ralvaro.Platform.Database.Parcel, DB As Ralvaro.Platform.Database.Context) As Ralvaro.Platform.Database.ParcelUnit

      Dim ParcelUnit = DB.ParcelUnit.Create()
      ParcelUnit.Parcel = Parcel
      ' The weight unit defaults from the first Setting row. The unit is added to Parcel.Units, so
      ' it is saved along with the parcel.
      ParcelUnit.WeightUnit = DB.Setting.First.ParcelDefaultWeightUnit
      Parcel.Units.Add(ParcelUnit)
      Return ParcelUnit

    End Function

    Private Shared Function GetParcel(Entity As Ralvaro.Platform.Database.IParcel) As Ralvaro.Platform.Database.Parcel

      ' A non-empty collection yields its first parcel. An empty one yields whatever the select
      ' form returns for that collection.
      Return Entity.ParcelCollection.DefaultIfEmpty(CType(New Forms.SelectBasicForm("order_parcel", Entity.ParcelCollection).GetSelectedEntity(), Ralvaro.Platform.Database.Parcel)).First

    End Function

    Private Shared Function GetParcelUnit(Parcel As Ralvaro.Platform.Database.Parcel, DB As Model.Context) As Ralvaro.Platform.Database.ParcelUnit

      Dim ParcelUnit As Ralvaro.Platform.Database.ParcelUnit
      ' One unit is taken directly, several let the user pick, and none creates a new one. For
      ' example, a parcel with 3 units opens the "parcel_unit" picker.
      If Parcel.Units.Count = 1 Then
        ParcelUnit = Parcel.Units.First
      ElseIf Parcel.Units.Any() Then
        ParcelUnit = CType((New Forms.SelectBasicForm("parcel_unit", Parcel.Units)).GetSelectedEntity(), Ralvaro.Platform.Database.ParcelUnit)
      Else
        ParcelUnit = CreateParcelUnit(Parcel, DB)
      End If
      Return ParcelUnit

    End Function

  End Class

End Namespace
