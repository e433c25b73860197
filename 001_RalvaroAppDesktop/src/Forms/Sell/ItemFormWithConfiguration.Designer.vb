Namespace Forms.Sell
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemFormWithConfiguration
    Inherits System.Windows.Forms.Form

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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.PriceControl = New Ralvaro.App.Desktop.Controls.PriceControl()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.QuantityTextBox = New System.Windows.Forms.MaskedTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.QuantityWithConfigurationTextBox = New System.Windows.Forms.MaskedTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.QuantityWithoutConfigurationTextBox = New System.Windows.Forms.MaskedTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TitleTextBox = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SellButton = New System.Windows.Forms.ToolStripButton()
        Me.ProductButton = New System.Windows.Forms.ToolStripButton()
        Me.ShopAukroButton = New System.Windows.Forms.ToolStripButton()
        Me.tsOutgoing = New System.Windows.Forms.ToolStrip()
        Me.AddConfigurationButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.AddNewConfigurationButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddExistingConfigurationButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditConfigurationButton = New System.Windows.Forms.ToolStripButton()
        Me.RemoveConfigurationButton = New System.Windows.Forms.ToolStripButton()
        Me.ConfigurationBGV = New Ralvaro.App.Desktop.BasicGridView(Me.components)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.tsOutgoing.SuspendLayout()
        CType(Me.ConfigurationBGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.PriceControl)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label6)
        Me.SplitContainer1.Panel1.Controls.Add(Me.DatePicker)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TitleTextBox)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ToolStrip1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.tsOutgoing)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ConfigurationBGV)
        Me.SplitContainer1.Panel2MinSize = 0
        Me.SplitContainer1.Size = New System.Drawing.Size(318, 371)
        Me.SplitContainer1.SplitterDistance = 228
        Me.SplitContainer1.TabIndex = 86
        '
        'PriceControl
        '
        Me.PriceControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PriceControl.Location = New System.Drawing.Point(56, 57)
        Me.PriceControl.MaximumSize = New System.Drawing.Size(286, 21)
        Me.PriceControl.MinimumSize = New System.Drawing.Size(250, 21)
        Me.PriceControl.Name = "PriceControl"
        Me.PriceControl.Size = New System.Drawing.Size(250, 21)
        Me.PriceControl.TabIndex = 103
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.QuantityTextBox)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.QuantityWithConfigurationTextBox)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.QuantityWithoutConfigurationTextBox)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 119)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(294, 96)
        Me.GroupBox1.TabIndex = 102
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Počet"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DimGray
        Me.Panel1.Location = New System.Drawing.Point(17, 62)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(214, 2)
        Me.Panel1.TabIndex = 107
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(213, 69)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(18, 13)
        Me.Label12.TabIndex = 106
        Me.Label12.Text = "ks"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(59, 69)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(42, 13)
        Me.Label13.TabIndex = 105
        Me.Label13.Text = "Celkem"
        '
        'QuantityTextBox
        '
        Me.QuantityTextBox.Enabled = False
        Me.QuantityTextBox.Location = New System.Drawing.Point(107, 66)
        Me.QuantityTextBox.Name = "QuantityTextBox"
        Me.QuantityTextBox.Size = New System.Drawing.Size(100, 20)
        Me.QuantityTextBox.TabIndex = 104
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(213, 43)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(18, 13)
        Me.Label10.TabIndex = 103
        Me.Label10.Text = "ks"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(30, 43)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(71, 13)
        Me.Label11.TabIndex = 102
        Me.Label11.Text = "S konfigurací"
        '
        'QuantityWithConfigurationTextBox
        '
        Me.QuantityWithConfigurationTextBox.Enabled = False
        Me.QuantityWithConfigurationTextBox.Location = New System.Drawing.Point(107, 40)
        Me.QuantityWithConfigurationTextBox.Name = "QuantityWithConfigurationTextBox"
        Me.QuantityWithConfigurationTextBox.Size = New System.Drawing.Size(100, 20)
        Me.QuantityWithConfigurationTextBox.TabIndex = 101
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(213, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 13)
        Me.Label5.TabIndex = 100
        Me.Label5.Text = "ks"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 99
        Me.Label1.Text = "Bez konfigurace"
        '
        'QuantityWithoutConfigurationTextBox
        '
        Me.QuantityWithoutConfigurationTextBox.Location = New System.Drawing.Point(107, 19)
        Me.QuantityWithoutConfigurationTextBox.Name = "QuantityWithoutConfigurationTextBox"
        Me.QuantityWithoutConfigurationTextBox.Size = New System.Drawing.Size(100, 20)
        Me.QuantityWithoutConfigurationTextBox.TabIndex = 98
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 87)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 13)
        Me.Label6.TabIndex = 98
        Me.Label6.Text = "Datum"
        '
        'DatePicker
        '
        Me.DatePicker.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DatePicker.Location = New System.Drawing.Point(56, 84)
        Me.DatePicker.Name = "DatePicker"
        Me.DatePicker.Size = New System.Drawing.Size(250, 20)
        Me.DatePicker.TabIndex = 91
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 95
        Me.Label3.Text = "Název"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 94
        Me.Label2.Text = "Cena"
        '
        'TitleTextBox
        '
        Me.TitleTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitleTextBox.Location = New System.Drawing.Point(56, 32)
        Me.TitleTextBox.MaxLength = 255
        Me.TitleTextBox.Name = "TitleTextBox"
        Me.TitleTextBox.Size = New System.Drawing.Size(250, 20)
        Me.TitleTextBox.TabIndex = 86
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel, Me.ToolStripSeparator1, Me.SellButton, Me.ProductButton, Me.ShopAukroButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(318, 25)
        Me.ToolStrip1.TabIndex = 92
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbOK
        '
        Me.tsbOK.Image = My.Resources.Resources.ok_16
        Me.tsbOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOK.Name = "tsbOK"
        Me.tsbOK.Size = New System.Drawing.Size(43, 22)
        Me.tsbOK.Text = "OK"
        '
        'tsbCancel
        '
        Me.tsbCancel.Image = My.Resources.Resources.cancel_16
        Me.tsbCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancel.Name = "tsbCancel"
        Me.tsbCancel.Size = New System.Drawing.Size(57, 22)
        Me.tsbCancel.Text = "Zrušit"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'SellButton
        '
        Me.SellButton.Image = My.Resources.Resources.order_16
        Me.SellButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SellButton.Name = "SellButton"
        Me.SellButton.Size = New System.Drawing.Size(90, 22)
        Me.SellButton.Text = "&Objednávka"
        '
        'ProductButton
        '
        Me.ProductButton.Image = My.Resources.Resources.package_16
        Me.ProductButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ProductButton.Name = "ProductButton"
        Me.ProductButton.Size = New System.Drawing.Size(56, 22)
        Me.ProductButton.Text = "Z&boží"
        '
        'ShopAukroButton
        '
        Me.ShopAukroButton.Image = My.Resources.Resources.aukro_16
        Me.ShopAukroButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ShopAukroButton.Name = "ShopAukroButton"
        Me.ShopAukroButton.Size = New System.Drawing.Size(73, 20)
        Me.ShopAukroButton.Text = "&Aukro.cz"
        Me.ShopAukroButton.ToolTipText = "Zobrazit detaily prodeje na Aukro.cz"
        '
        'tsOutgoing
        '
        Me.tsOutgoing.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddConfigurationButton, Me.EditConfigurationButton, Me.RemoveConfigurationButton})
        Me.tsOutgoing.Location = New System.Drawing.Point(0, 0)
        Me.tsOutgoing.Name = "tsOutgoing"
        Me.tsOutgoing.Size = New System.Drawing.Size(318, 25)
        Me.tsOutgoing.TabIndex = 126
        '
        'AddConfigurationButton
        '
        Me.AddConfigurationButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddNewConfigurationButton, Me.AddExistingConfigurationButton})
        Me.AddConfigurationButton.Image = My.Resources.Resources.add_16x16
        Me.AddConfigurationButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AddConfigurationButton.Name = "AddConfigurationButton"
        Me.AddConfigurationButton.Size = New System.Drawing.Size(67, 22)
        Me.AddConfigurationButton.Text = "&Přidat"
        Me.AddConfigurationButton.ToolTipText = "Zobrazí nabídku pro přidání seriového čísla."
        '
        'AddNewConfigurationButton
        '
        Me.AddNewConfigurationButton.Name = "AddNewConfigurationButton"
        Me.AddNewConfigurationButton.Size = New System.Drawing.Size(219, 22)
        Me.AddNewConfigurationButton.Text = "Přidat novou konfiguraci"
        '
        'AddExistingConfigurationButton
        '
        Me.AddExistingConfigurationButton.Name = "AddExistingConfigurationButton"
        Me.AddExistingConfigurationButton.Size = New System.Drawing.Size(219, 22)
        Me.AddExistingConfigurationButton.Text = "Vybrat existující konfiguraci"
        '
        'EditConfigurationButton
        '
        Me.EditConfigurationButton.Image = My.Resources.Resources.edit_16x16
        Me.EditConfigurationButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EditConfigurationButton.Name = "EditConfigurationButton"
        Me.EditConfigurationButton.Size = New System.Drawing.Size(66, 22)
        Me.EditConfigurationButton.Text = "&Opravit"
        Me.EditConfigurationButton.ToolTipText = "Otevře okno pro úpravu vybrané konfigurace.   Alt+O"
        '
        'RemoveConfigurationButton
        '
        Me.RemoveConfigurationButton.Image = My.Resources.Resources.remove_16x16
        Me.RemoveConfigurationButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RemoveConfigurationButton.Name = "RemoveConfigurationButton"
        Me.RemoveConfigurationButton.Size = New System.Drawing.Size(65, 22)
        Me.RemoveConfigurationButton.Text = "&Smazat"
        Me.RemoveConfigurationButton.ToolTipText = "Odstraní vybranou konfigurace.   Alt+S"
        '
        'ConfigurationBGV
        '
        Me.ConfigurationBGV.AllowUserToAddRows = False
        Me.ConfigurationBGV.AllowUserToDeleteRows = False
        Me.ConfigurationBGV.AllowUserToOrderColumns = True
        Me.ConfigurationBGV.AllowUserToResizeRows = False
        Me.ConfigurationBGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ConfigurationBGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.ConfigurationBGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ConfigurationBGV.DefaultCellStyle = DataGridViewCellStyle5
        Me.ConfigurationBGV.Location = New System.Drawing.Point(0, 25)
        Me.ConfigurationBGV.Margin = New System.Windows.Forms.Padding(0)
        Me.ConfigurationBGV.Name = "ConfigurationBGV"
        Me.ConfigurationBGV.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ConfigurationBGV.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.ConfigurationBGV.RowHeadersWidth = 30
        Me.ConfigurationBGV.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ConfigurationBGV.RowTemplate.Height = 18
        Me.ConfigurationBGV.RowTemplate.ReadOnly = True
        Me.ConfigurationBGV.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ConfigurationBGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ConfigurationBGV.Size = New System.Drawing.Size(318, 114)
        Me.ConfigurationBGV.TabIndex = 125
        Me.ConfigurationBGV.UseSort = True
        Me.ConfigurationBGV.ViewName = "order_item_configuration"
        Me.ConfigurationBGV.ViewProvider = Nothing
        '
        'ItemFormWithConfiguration
        '
        Me.ClientSize = New System.Drawing.Size(318, 371)
        Me.Controls.Add(Me.SplitContainer1)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(334, 410)
        Me.Name = "ItemFormWithConfiguration"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Položka objednávky"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.tsOutgoing.ResumeLayout(False)
        Me.tsOutgoing.PerformLayout()
        CType(Me.ConfigurationBGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents DatePicker As System.Windows.Forms.DateTimePicker
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents TitleTextBox As System.Windows.Forms.TextBox
    Private WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Private WithEvents tsbOK As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Private WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents Label10 As System.Windows.Forms.Label
    Private WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents QuantityWithConfigurationTextBox As System.Windows.Forms.MaskedTextBox
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents QuantityWithoutConfigurationTextBox As System.Windows.Forms.MaskedTextBox
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents Label12 As System.Windows.Forms.Label
    Private WithEvents Label13 As System.Windows.Forms.Label
    Private WithEvents QuantityTextBox As System.Windows.Forms.MaskedTextBox
    Private WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ProductButton As System.Windows.Forms.ToolStripButton
    Private WithEvents ShopAukroButton As System.Windows.Forms.ToolStripButton
    Private WithEvents tsOutgoing As System.Windows.Forms.ToolStrip
    Private WithEvents EditConfigurationButton As System.Windows.Forms.ToolStripButton
    Private WithEvents RemoveConfigurationButton As System.Windows.Forms.ToolStripButton
    Private WithEvents ConfigurationBGV As BasicGridView
    Private WithEvents AddConfigurationButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents AddNewConfigurationButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddExistingConfigurationButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SellButton As System.Windows.Forms.ToolStripButton
    Private WithEvents PriceControl As Controls.PriceControl
End Class
End Namespace
