' Sets the barcode of a parcel unit on a record that has parcels. If the record has none, it
' offers to create a parcel instead. When several parcels or units exist, the user picks one from
' a list. When the chosen parcel has no units, a new unit is created with the default weight unit
' from the settings.
Imports Ralvaro.App.Desktop.Controllers
Imports Ralvaro.App.Desktop.Forms

Imports Ralvaro.Platform.Database

Namespace Helpers.Form
Public Class ParcelHelper
    Public Shared Sub AddBarcode(ByVal Entity As IParcel, ByVal EntityType As String, ByVal DB As Ralvaro.Platform.Database.Context)
        If Not Entity.ParcelCollection.Any Then
            If MessageBox.Show("Záznam neobsahuje žádnou zásilku. Přejete si přidat novou?", "Zásilka nenalezena", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
                Exit Sub
            End If

            Dim ParcelController = New ParcelController(DB)
            ' No barcode is asked for in this branch; it only starts adding a parcel.
            ParcelController.AddLocalRelated(EntityType, Entity)
        Else
            ' Non-empty codes from every unit of every parcel are gathered. The input is
            ' pre-filled only when exactly one code exists; two or more codes leave it blank.
            Dim Codes = Entity.ParcelCollection.SelectMany(Function(x) x.Units).Select(Function(x) x.Code).Where(Function(x) x <> String.Empty).ToList

            Using Form As New InputForm("Čárový kód", "Zadejte číslo zásilky:", If(Codes.Count = 1, Codes.First, String.Empty), False)
            If Form.ShowDialog() = DialogResult.OK Then
                ' The parcel and unit are chosen only after OK, so cancelling never creates a
                ' unit.
                Dim Parcel = GetParcel(Entity)
                If Parcel IsNot Nothing Then
                    Dim ParcelUnit = GetParcelUnit(Parcel, DB)
                    If ParcelUnit IsNot Nothing Then
                        ParcelUnit.Code = Form.Input
                    End If
                End If
            End If
            End Using
        End If
    End Sub

    Private Shared Function CreateParcelUnit(ByVal Parcel As Parcel, ByVal DB As Context) As ParcelUnit
        Dim Result As ParcelUnit

        ' The unit is added to Parcel.Units, so GetParcelUnit finds it on later calls instead of
        ' creating another.
        Result = DB.ParcelUnit.Create
        Result.Parcel = Parcel
        ' The first Setting row supplies the default weight unit.
        Result.WeightUnit = DB.Setting.First.ParcelDefaultWeightUnit

        Parcel.Units.Add(Result)
        Return Result
    End Function

    Private Shared Function GetParcel(ByVal Entity As IParcel) As Parcel
        ' ParcelCollection is non-empty here, because AddBarcode calls this only after checking
        ' Any.
        If Entity.ParcelCollection.Count = 1 Then
            Return Entity.ParcelCollection.First
        Else

            Return New SelectBasicForm("order_parcel", Entity.ParcelCollection).GetSelectedEntity(Of Parcel)
        End If
    End Function

    Private Shared Function GetParcelUnit(ByVal Parcel As Parcel, ByVal DB As Ralvaro.Platform.Database.Context) As ParcelUnit
        If Parcel.Units.Count = 1 Then
            Return Parcel.Units.First
        ElseIf Parcel.Units.Any Then
            Return New SelectBasicForm("parcel_unit", Parcel.Units).GetSelectedEntity
        Else
            Return CreateParcelUnit(Parcel, DB)
        End If
    End Function
End Class
End Namespace
