Namespace Forms.Setting
''' <summary>
''' Aukro.cz: the seller accounts, listing and shipment templates, and the status given to orders
''' made from new Aukro items (kept in the Aukro settings row).
''' </summary>
Friend Class ShopAukroPanel
    Private DB As RalvaroContext
    Private Setting As Ralvaro.Platform.Database.IntegrationAukroSetting
    Private OrderStatusBS As New BindingSource
    Private AukroSettingBS As New BindingSource

    Public Sub LoadData(DB As RalvaroContext)
        Me.DB = DB

        AccountListControl.Initialize(DB)
        TemplateListControl.Initialize(DB)
        ShipmentTemplateListControl.Initialize(DB)

        OrderStatusBS.DataSource = DB.SellStatus.Local.ToBindingList
        OrderStatusBS.Sort = "Sequence ASC"
        cbOrderStateNewItem.DataSource = OrderStatusBS

        ' Without a settings row there is nothing to store the status in, so the combo stays off.
        Setting = DB.IntegrationAukroSetting.FirstOrDefault
        cbOrderStateNewItem.Enabled = Setting IsNot Nothing
        If Setting IsNot Nothing Then
            AukroSettingBS.DataSource = Setting
            cbOrderStateNewItem.DataBindings.Add(New Binding("SelectedItem", AukroSettingBS, "OrderStatusNewItem", True))
        End If
    End Sub

    ''' <summary>
    ''' False, after a message, when the status of new orders is missing.
    ''' </summary>
    Public Function SaveData() As Boolean
        If Setting IsNot Nothing AndAlso Setting.OrderStatusNewItem Is Nothing Then
            MessageBox.Show("Vyberte stav nových objednávek z Aukro.cz.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Return True
    End Function
End Class
End Namespace
