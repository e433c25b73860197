Namespace Forms.Setting
''' <summary>
''' Parcel carriers (each with its parcel types, edited in the carrier's dialog), the default weight
''' unit of new parcel units and whether parcels may be composed.
''' </summary>
Friend Class ParcelPanel
    Private DB As RalvaroContext
    Private FormController As Controllers.Form.ParcelCarrierFormController
    Private CarrierBS As New BindingSource

    Public Sub LoadData(DB As RalvaroContext, SettingBS As BindingSource)
        Me.DB = DB
        FormController = New Controllers.Form.ParcelCarrierFormController(DB)

        CarrierBS.DataSource = DB.ParcelCarrier.Local.ToBindingList
        CarrierBS.Sort = "Title ASC"
        CarrierListBox.DataSource = CarrierBS

        ' The items follow WeightUnitType: gram, kilogram.
        WeightUnitComboBox.SelectedIndex = DB.Setting.First.ParcelDefaultWeightUnit
        ckbComposeEnabled.DataBindings.Add(New Binding("Checked", SettingBS, "ParcelComposeEnabled", True))
    End Sub

    Public Sub SaveData()
        DB.Setting.First.ParcelDefaultWeightUnit = CType(WeightUnitComboBox.SelectedIndex, Ralvaro.Model.WeightUnitType)
    End Sub

    Private Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddButton.Click
        ' The carrier joins the context only after OK.
        Dim Model = DB.ParcelCarrier.Create
        If FormController.ShowDialog(Model) = DialogResult.OK Then
            DB.ParcelCarrier.Local.Add(Model)
            CarrierListBox.SelectedItem = Model
        End If
    End Sub

    Private Sub EditButton_Click(sender As Object, e As EventArgs) Handles EditButton.Click, CarrierListBox.DoubleClick
        Dim Model = TryCast(CarrierListBox.SelectedItem, Ralvaro.Platform.Database.ParcelCarrier)
        If Model IsNot Nothing AndAlso FormController.ShowDialog(Model) = DialogResult.OK Then
            CarrierBS.ResetBindings(False)
            CarrierListBox.SelectedItem = Model
        End If
    End Sub

    Private Sub RemoveButton_Click(sender As Object, e As EventArgs) Handles RemoveButton.Click
        Dim Model = TryCast(CarrierListBox.SelectedItem, Ralvaro.Platform.Database.ParcelCarrier)
        If Model IsNot Nothing Then DB.ParcelCarrier.Remove(Model)
    End Sub
End Class
End Namespace
