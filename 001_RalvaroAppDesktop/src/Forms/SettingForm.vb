' A settings dialog that edits one Setting row and its related lookup tables through a single
' shared Entity Framework context. The constructor loads everything into that context and passes
' it, often together with the SettingBS binding source, to each settings panel. Choosing a tree
' node swaps the matching panel into the right pane. On OK, each panel writes its edits back into
' the context, and one SaveChanges call commits them all. A failed Aukro shop validation blocks
' saving and shows that tab instead.
Imports Ralvaro.Model.RalvaroDatabase.IntegrationAukroModel
Imports Ralvaro.App.Desktop.Ralvaro.App.Desktop
Imports Ralvaro.App.Desktop.Forms.Setting
Imports Ralvaro.Model
Imports System.Data.Entity

Namespace Forms
Class SettingForm
    ''' <summary>
    ''' Every panel receives this one context, so all their edits are tracked together and committed
    ''' or dropped as a unit.
    ''' </summary>
    Public DB As RalvaroContext

#Region "Classic built-in panels"
    ''' <summary>
    ''' Panels are created once with the form and reused on every tree selection, so their state
    ''' persists while the user switches categories.
    ''' </summary>
    Dim pnlCsv As New pnlSettingCsv()
    Dim BuyPanel As New setting.BuyPanel
    Dim pnlXml As New pnlSettingXml()
#End Region

#Region "New technology build-in panels"
    Dim EmailPanel As New setting.EmailPanel
    Dim ExternalPanel As New setting.ExternalPanel
    Dim InvoicePanel As New setting.InvoicePanel
    Dim SellPanel As New setting.SellPanel
    Dim OwnerPanel As New setting.OwnerPanel
    Dim ParcelPanel As New setting.ParcelPanel
    Dim PaymentPanel As New setting.PaymentPanel
    Dim PrintPanel As New setting.PrintPanel
    Dim ProductPanel As New setting.ProductPanel
    Dim ServisCustomerPanel As New setting.ServisCustomerPanel
    Dim ServisDealerPanel As New setting.ServisDealerPanel
    Dim ShopPanel As New setting.ShopPanel
    Dim ShopAukroPanel As New setting.ShopAukroPanel
    Dim ViewPanel As New setting.ViewPanel
#End Region

    Public Sub New()
        ' Toto volání je vyžadováno návrhářem.
        InitializeComponent()
        ' Přidejte všechny inicializace po volání InitializeComponent().
        DB = New RalvaroContext()
        ' Lazy loading is switched off, so navigation properties are only filled from entities
        ' already tracked by the context, which the Load calls below provide.
        DB.Configuration.LazyLoadingEnabled = False
        ' First throws if the Setting table is empty, so the dialog needs at least one row; only
        ' that first row is edited.
        SettingBS.DataSource = DB.Setting.First()
        ' Load pulls each whole table into the context's local cache, so panels can bind to it and
        ' SaveChanges sees every edit made there.
        DB.BankAccount.Load()
        DB.BuyStatus.Load()
        DB.Country.Load()
        DB.DeliveryType.Load()
        DB.SellStatus.Load()
        DB.Category.Load()
        DB.InvoicePrefix.Load()
        DB.Language.Load()
        DB.ParcelCarrier.Load()
        DB.ParcelType.Load()
        DB.PaymentType.Load()
        DB.ServisCustomerStatus.Load()
        DB.ServisDealerStatus.Load()
        DB.IntegrationAukroAccount.Load()
        DB.IntegrationAukroCountry.Load()
        DB.IntegrationAukroShipment.Load()
        DB.IntegrationAukroShipmentDeliveryType.Load()
        DB.IntegrationAukroShipmentTemplate.Load()
        DB.IntegrationAukroShipmentTemplateShipment.Load()
        DB.IntegrationAukroTemplate.Load()
        DB.IntegrationShop.Load()
        DB.Template.Load()
        DB.View.Load()
        DB.ViewColumn.Load()
        DB.ViewColumnUser.Load()
        BuyPanel.LoadData(DB)
        pnlCsv.LoadData(DB)
        EmailPanel.LoadData(DB, SettingBS)
        OwnerPanel.LoadData(DB, SettingBS)
        pnlXml.LoadData(DB)
        ExternalPanel.LoadData(DB, SettingBS)
        InvoicePanel.LoadData(DB)
        ' SellPanel receives the ExternalPanel and ShopAukroPanel instances as well as the data,
        ' so it can work with those panels' objects.
        SellPanel.LoadData(DB, SettingBS, ExternalPanel, ShopAukroPanel)
        ParcelPanel.LoadData(DB, SettingBS)
        PaymentPanel.LoadData(DB)
        PrintPanel.LoadData(DB)
        ProductPanel.LoadData(DB, SettingBS)
        ServisCustomerPanel.LoadData(DB, SettingBS)
        ServisDealerPanel.LoadData(DB)
        ShopPanel.LoadData(DB)
        ShopAukroPanel.LoadData(DB)
        ViewPanel.LoadData(DB, SettingBS)
        ' No case in SettingTree_AfterSelect matches "database", so if the selection event fires
        ' for such a node, the right pane shows lblSelectCategory.
        SelectTab("database")
    End Sub

    Private Sub Me_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Re-enables lazy loading that the constructor turned off.
        DB.Configuration.LazyLoadingEnabled = True
    End Sub

#Region "Keyboard"

    Private Sub Me_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                'když je aktivní textbox nebo combo tak enter vrací něco do výrazu
                'takže pokud je aktivní, nemáme enter přebírat pro něj
                If ProductPanel.DescriptionTemplateTextBox.Focused Then Exit Sub
                ' Enter confirms the dialog unless the description template box has focus, where
                ' Enter belongs to the text.
                tsbOK.PerformClick()
            Case Keys.Escape
                tsbCancel.PerformClick()
        End Select
    End Sub

#End Region

#Region "Button"

    Private Sub tsbOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbOK.Click
        ' Moving focus forward makes the control being edited lose focus, so its bound value is
        ' validated and pushed before the panels save.
        Me.ProcessTabKey(True)
        InvoicePanel.SaveData()
        EmailPanel.SaveData()
        SellPanel.SaveData()
        OwnerPanel.SaveData()
        ParcelPanel.SaveData()
        ProductPanel.SaveData()
        ServisCustomerPanel.SaveData()
        ViewPanel.SaveData()
        ' This panel's SaveData returns False when its data is rejected; the dialog then stays
        ' open on that tab. Edits from the panels above remain in the context but are not yet
        ' committed.
        If ShopAukroPanel.SaveData() = False Then
            SelectTab("shop_aukro")
            Exit Sub
        End If
        Try
            ' Any exception from the single commit keeps the dialog open, because DialogResult is
            ' only set after a successful save.
            DB.SaveChanges()
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MessageBox.Show("Změny není možné uložit, nastavení není korektní.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub tsbCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbCancel.Click
        ' The focus change runs before the result is set; SaveChanges is never called, so nothing
        ' is committed.
        Me.ProcessTabKey(False)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

#End Region

#Region "TreeNode"

    Private Sub SettingTree_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles SettingTree.AfterSelect
        Dim NewPanel As UserControl = Nothing

        ' Node names are compared in lower case; any name without a case leaves NewPanel as
        ' Nothing, and the prompt label is shown.
        Select Case e.Node.Name.ToLower
            Case "buy"
                NewPanel = BuyPanel
            Case "csv"
                NewPanel = pnlCsv
            Case "external"
                NewPanel = ExternalPanel
            Case "email"
                NewPanel = EmailPanel
            Case "invoice"
                NewPanel = InvoicePanel
            Case "sell"
                NewPanel = SellPanel
            Case "owner"
                NewPanel = OwnerPanel
            Case "parcel"
                NewPanel = ParcelPanel
            Case "payment"
                NewPanel = PaymentPanel
            Case "product"
                NewPanel = ProductPanel
            Case "servis_customer"
                NewPanel = ServisCustomerPanel
            Case "servis_dealer"
                NewPanel = ServisDealerPanel
            Case "shop"
                NewPanel = ShopPanel
            Case "shop_aukro"
                NewPanel = ShopAukroPanel
            Case "print"
                NewPanel = PrintPanel
            Case "view"
                NewPanel = ViewPanel
            Case "xml"
                NewPanel = pnlXml
        End Select

        ' Clear removes the controls without disposing them, so a panel can be added again later.
        SettingSplitContainer.Panel2.Controls.Clear()
        If NewPanel IsNot Nothing Then
            NewPanel.Dock = DockStyle.Fill
            SettingSplitContainer.Panel2.Controls.Add(NewPanel)
        Else
            SettingSplitContainer.Panel2.Controls.Add(lblSelectCategory)
        End If
    End Sub

    Public Sub SelectTab(ByVal ViewName As String)
        Dim node As TreeNode = Nothing
        ' Find searches the whole tree by node Name. With no match, node stays Nothing and the
        ' selection is cleared.
        Dim nodes = SettingTree.Nodes.Find(ViewName, True)
        If nodes.Count > 0 Then node = nodes.First()
        SettingTree.SelectedNode = node
    End Sub

    Public Sub SelectViewTab(ByVal ViewName As String)
        SelectTab("view")
        ' For example, SelectViewTab("x") shows the view panel, then sets the combo's
        ' SelectedValue to "x" to pick that view.
        ViewPanel.cbView.SelectedValue = ViewName
    End Sub
#End Region
End Class
End Namespace
