Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProductForm
    Inherits BindingForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbDetail = New System.Windows.Forms.ToolStripButton()
        Me.tsbBuy = New System.Windows.Forms.ToolStripButton()
        Me.tsbSell = New System.Windows.Forms.ToolStripButton()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.TitleTextBox = New System.Windows.Forms.TextBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.DetailTabPage = New System.Windows.Forms.TabPage()
        Me.DetailPanel = New Product.DetailPanel()
        Me.ImageTabPage = New System.Windows.Forms.TabPage()
        Me.ImagePanel = New Product.ImagePanel()
        Me.SalesTabPage = New System.Windows.Forms.TabPage()
        Me.SalesPanel = New Product.SalesPanel()
        Me.SerialTabPage = New System.Windows.Forms.TabPage()
        Me.SerialPanel = New Product.SerialPanel()
        Me.ServisTabPage = New System.Windows.Forms.TabPage()
        Me.ServisPanel = New Product.ServisPanel()
        Me.ConfigurationTabPage = New System.Windows.Forms.TabPage()
        Me.ConfigurationPanel = New Product.ConfigurationPanel()
        Me.IntegrationShopTabPage = New System.Windows.Forms.TabPage()
        Me.IntegrationShopPanel = New Product.IntegrationShopPanel()
        Me.IntegrationAukroTabPage = New System.Windows.Forms.TabPage()
        Me.IntegrationAukroPanel = New Product.IntegrationAukroPanel()
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMain.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.DetailTabPage.SuspendLayout()
        Me.ImageTabPage.SuspendLayout()
        Me.SalesTabPage.SuspendLayout()
        Me.SerialTabPage.SuspendLayout()
        Me.ServisTabPage.SuspendLayout()
        Me.ConfigurationTabPage.SuspendLayout()
        Me.IntegrationShopTabPage.SuspendLayout()
        Me.IntegrationAukroTabPage.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel, Me.Separator1, Me.tsbDetail, Me.tsbBuy, Me.tsbSell})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(464, 25)
        Me.tsMain.TabIndex = 0
        '
        'tsbOK
        '
        Me.tsbOK.Image = My.Resources.Resources.ok_16
        Me.tsbOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOK.Name = "tsbOK"
        Me.tsbOK.Size = New System.Drawing.Size(43, 22)
        Me.tsbOK.Text = "OK"
        Me.tsbOK.ToolTipText = "Uloží zboží."
        '
        'tsbCancel
        '
        Me.tsbCancel.Image = My.Resources.Resources.cancel_16
        Me.tsbCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancel.Name = "tsbCancel"
        Me.tsbCancel.Size = New System.Drawing.Size(57, 22)
        Me.tsbCancel.Text = "Zrušit"
        Me.tsbCancel.ToolTipText = "Zruší změny ve zboží.    Esc"
        '
        'Separator1
        '
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbDetail
        '
        Me.tsbDetail.Image = My.Resources.Resources.property_16
        Me.tsbDetail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDetail.Name = "tsbDetail"
        Me.tsbDetail.Size = New System.Drawing.Size(85, 22)
        Me.tsbDetail.Text = "Podrobnosti"
        Me.tsbDetail.ToolTipText = "Balení, záloha a DPH zboží."
        '
        'tsbBuy
        '
        Me.tsbBuy.Image = My.Resources.Resources.cart_put
        Me.tsbBuy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbBuy.Name = "tsbBuy"
        Me.tsbBuy.Size = New System.Drawing.Size(65, 22)
        Me.tsbBuy.Text = "Nákupy"
        Me.tsbBuy.ToolTipText = "Nákupy zboží."
        '
        'tsbSell
        '
        Me.tsbSell.Image = My.Resources.Resources.order_16
        Me.tsbSell.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSell.Name = "tsbSell"
        Me.tsbSell.Size = New System.Drawing.Size(85, 22)
        Me.tsbSell.Text = "Objednávky"
        Me.tsbSell.ToolTipText = "Objednávky zboží."
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Location = New System.Drawing.Point(12, 34)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(38, 13)
        Me.TitleLabel.TabIndex = 1
        Me.TitleLabel.Text = "Název"
        '
        'TitleTextBox
        '
        Me.TitleTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitleTextBox.Location = New System.Drawing.Point(76, 31)
        Me.TitleTextBox.Name = "TitleTextBox"
        Me.TitleTextBox.Size = New System.Drawing.Size(376, 20)
        Me.TitleTextBox.TabIndex = 2
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.Location = New System.Drawing.Point(12, 60)
        Me.DescriptionLabel.Name = "DescriptionLabel"
        Me.DescriptionLabel.Size = New System.Drawing.Size(33, 13)
        Me.DescriptionLabel.TabIndex = 3
        Me.DescriptionLabel.Text = "Popis"
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DescriptionTextBox.Location = New System.Drawing.Point(76, 57)
        Me.DescriptionTextBox.Multiline = True
        Me.DescriptionTextBox.Name = "DescriptionTextBox"
        Me.DescriptionTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DescriptionTextBox.Size = New System.Drawing.Size(376, 60)
        Me.DescriptionTextBox.TabIndex = 4
        '
        'TabControl
        '
        Me.TabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl.Controls.Add(Me.DetailTabPage)
        Me.TabControl.Controls.Add(Me.ImageTabPage)
        Me.TabControl.Controls.Add(Me.SalesTabPage)
        Me.TabControl.Controls.Add(Me.SerialTabPage)
        Me.TabControl.Controls.Add(Me.ServisTabPage)
        Me.TabControl.Controls.Add(Me.ConfigurationTabPage)
        Me.TabControl.Controls.Add(Me.IntegrationShopTabPage)
        Me.TabControl.Controls.Add(Me.IntegrationAukroTabPage)
        Me.TabControl.Location = New System.Drawing.Point(12, 123)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(440, 600)
        Me.TabControl.TabIndex = 5
        '
        'DetailTabPage
        '
        Me.DetailTabPage.Controls.Add(Me.DetailPanel)
        Me.DetailTabPage.Location = New System.Drawing.Point(4, 22)
        Me.DetailTabPage.Name = "DetailTabPage"
        Me.DetailTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.DetailTabPage.Size = New System.Drawing.Size(432, 574)
        Me.DetailTabPage.TabIndex = 0
        Me.DetailTabPage.Text = "Detail"
        Me.DetailTabPage.UseVisualStyleBackColor = True
        '
        'DetailPanel
        '
        Me.DetailPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DetailPanel.Location = New System.Drawing.Point(3, 3)
        Me.DetailPanel.Name = "DetailPanel"
        Me.DetailPanel.Size = New System.Drawing.Size(426, 568)
        Me.DetailPanel.TabIndex = 0
        '
        'ImageTabPage
        '
        Me.ImageTabPage.Controls.Add(Me.ImagePanel)
        Me.ImageTabPage.Location = New System.Drawing.Point(4, 22)
        Me.ImageTabPage.Name = "ImageTabPage"
        Me.ImageTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ImageTabPage.Size = New System.Drawing.Size(432, 574)
        Me.ImageTabPage.TabIndex = 1
        Me.ImageTabPage.Text = "Obrázky"
        Me.ImageTabPage.UseVisualStyleBackColor = True
        '
        'ImagePanel
        '
        Me.ImagePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImagePanel.Location = New System.Drawing.Point(3, 3)
        Me.ImagePanel.Name = "ImagePanel"
        Me.ImagePanel.Size = New System.Drawing.Size(426, 568)
        Me.ImagePanel.TabIndex = 0
        '
        'SalesTabPage
        '
        Me.SalesTabPage.Controls.Add(Me.SalesPanel)
        Me.SalesTabPage.Location = New System.Drawing.Point(4, 22)
        Me.SalesTabPage.Name = "SalesTabPage"
        Me.SalesTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.SalesTabPage.Size = New System.Drawing.Size(432, 574)
        Me.SalesTabPage.TabIndex = 7
        Me.SalesTabPage.Text = "Nákupy a prodeje"
        Me.SalesTabPage.UseVisualStyleBackColor = True
        '
        'SalesPanel
        '
        Me.SalesPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SalesPanel.Location = New System.Drawing.Point(3, 3)
        Me.SalesPanel.Name = "SalesPanel"
        Me.SalesPanel.Size = New System.Drawing.Size(426, 568)
        Me.SalesPanel.TabIndex = 0
        '
        'SerialTabPage
        '
        Me.SerialTabPage.Controls.Add(Me.SerialPanel)
        Me.SerialTabPage.Location = New System.Drawing.Point(4, 22)
        Me.SerialTabPage.Name = "SerialTabPage"
        Me.SerialTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.SerialTabPage.Size = New System.Drawing.Size(432, 574)
        Me.SerialTabPage.TabIndex = 2
        Me.SerialTabPage.Text = "Sériová čísla"
        Me.SerialTabPage.UseVisualStyleBackColor = True
        '
        'SerialPanel
        '
        Me.SerialPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SerialPanel.Location = New System.Drawing.Point(3, 3)
        Me.SerialPanel.Name = "SerialPanel"
        Me.SerialPanel.Size = New System.Drawing.Size(426, 568)
        Me.SerialPanel.TabIndex = 0
        '
        'ServisTabPage
        '
        Me.ServisTabPage.Controls.Add(Me.ServisPanel)
        Me.ServisTabPage.Location = New System.Drawing.Point(4, 22)
        Me.ServisTabPage.Name = "ServisTabPage"
        Me.ServisTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ServisTabPage.Size = New System.Drawing.Size(432, 574)
        Me.ServisTabPage.TabIndex = 3
        Me.ServisTabPage.Text = "Reklamace"
        Me.ServisTabPage.UseVisualStyleBackColor = True
        '
        'ServisPanel
        '
        Me.ServisPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ServisPanel.Location = New System.Drawing.Point(3, 3)
        Me.ServisPanel.Name = "ServisPanel"
        Me.ServisPanel.Size = New System.Drawing.Size(426, 568)
        Me.ServisPanel.TabIndex = 0
        '
        'ConfigurationTabPage
        '
        Me.ConfigurationTabPage.Controls.Add(Me.ConfigurationPanel)
        Me.ConfigurationTabPage.Location = New System.Drawing.Point(4, 22)
        Me.ConfigurationTabPage.Name = "ConfigurationTabPage"
        Me.ConfigurationTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ConfigurationTabPage.Size = New System.Drawing.Size(432, 574)
        Me.ConfigurationTabPage.TabIndex = 4
        Me.ConfigurationTabPage.Text = "Konfigurace"
        Me.ConfigurationTabPage.UseVisualStyleBackColor = True
        '
        'ConfigurationPanel
        '
        Me.ConfigurationPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ConfigurationPanel.Location = New System.Drawing.Point(3, 3)
        Me.ConfigurationPanel.Name = "ConfigurationPanel"
        Me.ConfigurationPanel.Size = New System.Drawing.Size(426, 568)
        Me.ConfigurationPanel.TabIndex = 0
        '
        'IntegrationShopTabPage
        '
        Me.IntegrationShopTabPage.Controls.Add(Me.IntegrationShopPanel)
        Me.IntegrationShopTabPage.Location = New System.Drawing.Point(4, 22)
        Me.IntegrationShopTabPage.Name = "IntegrationShopTabPage"
        Me.IntegrationShopTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.IntegrationShopTabPage.Size = New System.Drawing.Size(432, 574)
        Me.IntegrationShopTabPage.TabIndex = 5
        Me.IntegrationShopTabPage.Text = "E-shopy"
        Me.IntegrationShopTabPage.UseVisualStyleBackColor = True
        '
        'IntegrationShopPanel
        '
        Me.IntegrationShopPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IntegrationShopPanel.Location = New System.Drawing.Point(3, 3)
        Me.IntegrationShopPanel.Name = "IntegrationShopPanel"
        Me.IntegrationShopPanel.Size = New System.Drawing.Size(426, 568)
        Me.IntegrationShopPanel.TabIndex = 0
        '
        'IntegrationAukroTabPage
        '
        Me.IntegrationAukroTabPage.Controls.Add(Me.IntegrationAukroPanel)
        Me.IntegrationAukroTabPage.Location = New System.Drawing.Point(4, 22)
        Me.IntegrationAukroTabPage.Name = "IntegrationAukroTabPage"
        Me.IntegrationAukroTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.IntegrationAukroTabPage.Size = New System.Drawing.Size(432, 574)
        Me.IntegrationAukroTabPage.TabIndex = 6
        Me.IntegrationAukroTabPage.Text = "Aukro"
        Me.IntegrationAukroTabPage.UseVisualStyleBackColor = True
        '
        'IntegrationAukroPanel
        '
        Me.IntegrationAukroPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IntegrationAukroPanel.Location = New System.Drawing.Point(3, 3)
        Me.IntegrationAukroPanel.Name = "IntegrationAukroPanel"
        Me.IntegrationAukroPanel.Size = New System.Drawing.Size(426, 568)
        Me.IntegrationAukroPanel.TabIndex = 0
        '
        'ProductForm
        '
        Me.ClientSize = New System.Drawing.Size(464, 735)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.DescriptionTextBox)
        Me.Controls.Add(Me.DescriptionLabel)
        Me.Controls.Add(Me.TitleTextBox)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.tsMain)
        Me.DataSource = GetType(Ralvaro.Platform.Database.Product)
        Me.MinimumSize = New System.Drawing.Size(480, 500)
        Me.Name = "ProductForm"
        Me.Text = "Karta zboží"
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.DetailTabPage.ResumeLayout(False)
        Me.ImageTabPage.ResumeLayout(False)
        Me.SalesTabPage.ResumeLayout(False)
        Me.SerialTabPage.ResumeLayout(False)
        Me.ServisTabPage.ResumeLayout(False)
        Me.ConfigurationTabPage.ResumeLayout(False)
        Me.IntegrationShopTabPage.ResumeLayout(False)
        Me.IntegrationAukroTabPage.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbDetail As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbBuy As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSell As System.Windows.Forms.ToolStripButton
    Private WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents TitleTextBox As System.Windows.Forms.TextBox
    Private WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents DetailTabPage As System.Windows.Forms.TabPage
    Friend WithEvents DetailPanel As Product.DetailPanel
    Friend WithEvents ImageTabPage As System.Windows.Forms.TabPage
    Friend WithEvents ImagePanel As Product.ImagePanel
    Friend WithEvents SalesTabPage As System.Windows.Forms.TabPage
    Friend WithEvents SalesPanel As Product.SalesPanel
    Friend WithEvents SerialTabPage As System.Windows.Forms.TabPage
    Friend WithEvents SerialPanel As Product.SerialPanel
    Friend WithEvents ServisTabPage As System.Windows.Forms.TabPage
    Friend WithEvents ServisPanel As Product.ServisPanel
    Friend WithEvents ConfigurationTabPage As System.Windows.Forms.TabPage
    Friend WithEvents ConfigurationPanel As Product.ConfigurationPanel
    Friend WithEvents IntegrationShopTabPage As System.Windows.Forms.TabPage
    Friend WithEvents IntegrationShopPanel As Product.IntegrationShopPanel
    Friend WithEvents IntegrationAukroTabPage As System.Windows.Forms.TabPage
    Friend WithEvents IntegrationAukroPanel As Product.IntegrationAukroPanel
End Class
End Namespace
