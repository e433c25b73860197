Namespace Forms.Setting
''' <summary>
''' Order statuses and payment methods, and what the "Vyřídit" function does with an order: the
''' status by payment (prepaid or cash on delivery), parcels made ready to send and the e-mail sent.
''' </summary>
Friend Class SellPanel
    Private DB As RalvaroContext

    ' Each combo has its own BindingSource, so picking a status in one does not move the other.
    Private WithEvents PrePayBS As New BindingSource
    Private WithEvents PostPayBS As New BindingSource
    Private TemplateEmailBS As New BindingSource

    ''' <summary>
    ''' The status list asks the external and Aukro panels whether a status is in use, so both are
    ''' handed on here.
    ''' </summary>
    Public Sub LoadData(DB As RalvaroContext, SettingBS As BindingSource, ExternalPanel As ExternalPanel, ShopAukroPanel As ShopAukroPanel)
        Me.DB = DB

        StatusListControl.Initialize(Me, ExternalPanel, ShopAukroPanel, DB)
        PaymentListControl.Initialize(Me, ExternalPanel, DB)

        PrePayBS.DataSource = DB.SellStatus.Local.ToBindingList
        PrePayBS.Sort = "Sequence ASC"
        cbOrderCompletePrePay.DataSource = PrePayBS
        PostPayBS.DataSource = DB.SellStatus.Local.ToBindingList
        PostPayBS.Sort = "Sequence ASC"
        cbOrderCompletePostpay.DataSource = PostPayBS

        TemplateEmailBS.DataSource = DB.TemplateEmail.Local.ToBindingList
        TemplateEmailBS.Sort = "Sequence ASC"
        cbOrderCompleteTemplateEmail.DataSource = TemplateEmailBS

        ckbCompleteSendMail.Checked = DB.Setting.First.EmailTemplateOrderComplete IsNot Nothing

        ' Bound, so a value holds also when the panel is never shown (its combos fill only then).
        cbOrderCompletePrePay.DataBindings.Add(New Binding("SelectedItem", SettingBS, "OrderStatusCompletePrePay", True))
        cbOrderCompletePostpay.DataBindings.Add(New Binding("SelectedItem", SettingBS, "OrderStatusCompletePostPay", True))
        cbOrderCompleteTemplateEmail.DataBindings.Add(New Binding("SelectedItem", SettingBS, "EmailTemplateOrderComplete", True))
        ckbCompleteParcel.DataBindings.Add(New Binding("Checked", SettingBS, "OrderCompleteParcel", True))
    End Sub

    Public Sub SaveData()
        ' An unchecked box clears the stored template.
        If Not ckbCompleteSendMail.Checked Then DB.Setting.First.EmailTemplateOrderComplete = Nothing
    End Sub

    ''' <summary>
    ''' A status added or moved in the list resets the combos, so they show the stored status again.
    ''' </summary>
    Private Sub StatusBS_ListChanged(sender As Object, e As ComponentModel.ListChangedEventArgs) Handles PrePayBS.ListChanged, PostPayBS.ListChanged
        For Each Combo In {cbOrderCompletePrePay, cbOrderCompletePostpay}
            If Combo.DataBindings.Count > 0 Then Combo.DataBindings(0).ReadValue()
        Next
    End Sub

    Private Sub ckbCompleteSendMail_CheckedChanged(sender As Object, e As EventArgs) Handles ckbCompleteSendMail.CheckedChanged
        cbOrderCompleteTemplateEmail.Enabled = ckbCompleteSendMail.Checked
    End Sub
End Class
End Namespace
