' Edits the service-customer settings. LoadData keeps the context and the shared settings binding
' source, fills the status and email-template combos from the context's local entity lists, and
' binds each combo's selection to a property of the settings source. The checkboxes switch their
' template combo's Enabled state. SaveData reads that state to clear templates, so LoadData must
' run first, since SaveData also uses the stored DB.
Imports Ralvaro.Model

Namespace Forms.Setting
Class ServisCustomerPanel
    Private DB As RalvaroContext
    Private SettingBS As BindingSource

    Private StatusBS As New BindingSource
    Private TemplateEmailBS As New BindingSource
    Private BulkTemplateEmailBS As New BindingSource

    Public Sub LoadData(DB As RalvaroContext, SettingBS As BindingSource)
        Me.DB = DB
        Me.SettingBS = SettingBS

        StatusListControl.Initialize(Me, DB)

        StatusBS.DataSource = DB.ServisCustomerStatus.Local.ToBindingList
        StatusBS.Sort = "Value ASC"
        cbServisCustomerCompleteStatus.DataSource = StatusBS

        TemplateEmailBS.DataSource = DB.TemplateEmail.Local.ToBindingList
        TemplateEmailBS.Sort = "Sequence ASC"
        cbServisCustomerCompleteTemplateEmail.DataSource = TemplateEmailBS

        ' A second BindingSource over the same list keeps this combo's current position separate,
        ' so picking a template in one combo does not move the other.
        BulkTemplateEmailBS.DataSource = DB.TemplateEmail.Local.ToBindingList
        BulkTemplateEmailBS.Sort = "Sequence ASC"
        cbServisCustomerBulkCompleteTemplateEmail.DataSource = BulkTemplateEmailBS


        ' First throws if there is no Setting row. Checked shows whether a template is stored, and
        ' changing it fires the CheckedChanged handlers below.
        ckbCompleteSendMail.Checked = DB.Setting.First.EmailTemplateServisCustomerComplete IsNot Nothing
        ckbBulkCompleteSendMail.Checked = DB.Setting.First.EmailTemplateServisCustomerBulkComplete IsNot Nothing

        ' SelectedItem binds to the entity object itself, so the combo items must be the same
        ' tracked instances that the Local list supplies.
        cbServisCustomerCompleteStatus.DataBindings.Add(New Binding("SelectedItem", SettingBS, "ServisCustomerStatusComplete", True))
        cbkServisCustomerCompleteRemovePrints.DataBindings.Add(New Binding("Checked", SettingBS, "ServisCustomerCompleteRemovePrints", True))

        ' Bound: a combo fills from its list only once the panel is shown, so a selection set here
        ' would be lost, and SaveData would store the first template or none.
        cbServisCustomerCompleteTemplateEmail.DataBindings.Add(New Binding("SelectedItem", SettingBS, "EmailTemplateServisCustomerComplete", True))
        cbServisCustomerBulkCompleteTemplateEmail.DataBindings.Add(New Binding("SelectedItem", SettingBS, "EmailTemplateServisCustomerBulkComplete", True))
    End Sub

    Public Sub SaveData()
        ' Enabled follows the checkbox, so an unchecked box clears the stored template.
        If Not cbServisCustomerCompleteTemplateEmail.Enabled Then
            DB.Setting.First.EmailTemplateServisCustomerComplete = Nothing
        End If
        If Not cbServisCustomerBulkCompleteTemplateEmail.Enabled Then
            DB.Setting.First.EmailTemplateServisCustomerBulkComplete = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The Enabled value set here is the flag SaveData checks.
    ''' </summary>
    Private Sub ckbCompleteSendMail_CheckedChanged(sender As Object, e As EventArgs) Handles ckbCompleteSendMail.CheckedChanged
        cbServisCustomerCompleteTemplateEmail.Enabled = ckbCompleteSendMail.Checked
    End Sub

    Private Sub ckbBulkCompleteSendMail_CheckedChanged(sender As Object, e As EventArgs) Handles ckbBulkCompleteSendMail.CheckedChanged
        cbServisCustomerBulkCompleteTemplateEmail.Enabled = ckbBulkCompleteSendMail.Checked
    End Sub
End Class
End Namespace
