Namespace Forms.Product
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DetailForm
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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.dtpCreateDate = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtQuantityOptimal = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ckbDepositRequired = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ToolStripContainer2 = New System.Windows.Forms.ToolStripContainer()
        Me.ParcelBGV = New BasicGridView(Me.components)
        Me.tsBuy = New System.Windows.Forms.ToolStrip()
        Me.AddParcelButton = New System.Windows.Forms.ToolStripButton()
        Me.EditParcelButton = New System.Windows.Forms.ToolStripButton()
        Me.RemoveParcelButton = New System.Windows.Forms.ToolStripButton()
        Me.VatComboBox = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.EnabledCheckBox = New System.Windows.Forms.CheckBox()
        Me.DepositCheckBox = New System.Windows.Forms.CheckBox()
        Me.DepositTextBox = New Ralvaro.App.Desktop.Controls.DecimalTextBox()
        Me.DepositCurrencyLabel = New System.Windows.Forms.Label()
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMain.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStripContainer2.ContentPanel.SuspendLayout()
        Me.ToolStripContainer2.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer2.SuspendLayout()
        CType(Me.ParcelBGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsBuy.SuspendLayout()
        Me.SuspendLayout()
        '
        'BindingSource
        '
        Me.BindingSource.DataSource = GetType(Ralvaro.Platform.Database.Product)
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.cmdCancel, Me.Separator1})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(224, 25)
        Me.tsMain.TabIndex = 1
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbOK
        '
        Me.tsbOK.Image = My.Resources.Resources.ok_16
        Me.tsbOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOK.Name = "tsbOK"
        Me.tsbOK.Size = New System.Drawing.Size(43, 22)
        Me.tsbOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Image = My.Resources.Resources.cancel_16
        Me.cmdCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(57, 22)
        Me.cmdCancel.Text = "Zrušit"
        '
        'Separator1
        '
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Size = New System.Drawing.Size(6, 25)
        '
        'dtpCreateDate
        '
        Me.dtpCreateDate.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource, "Date", True))
        Me.dtpCreateDate.Location = New System.Drawing.Point(78, 36)
        Me.dtpCreateDate.Name = "dtpCreateDate"
        Me.dtpCreateDate.Size = New System.Drawing.Size(130, 20)
        Me.dtpCreateDate.TabIndex = 1009
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 1020
        Me.Label1.Text = "Vytvořeno"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 13)
        Me.Label2.TabIndex = 1019
        Me.Label2.Text = "Optimálně skladem"
        '
        'txtQuantityOptimal
        '
        Me.txtQuantityOptimal.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "QuantityOptimal", True))
        Me.txtQuantityOptimal.Location = New System.Drawing.Point(114, 83)
        Me.txtQuantityOptimal.Name = "txtQuantityOptimal"
        Me.txtQuantityOptimal.Size = New System.Drawing.Size(70, 20)
        Me.txtQuantityOptimal.TabIndex = 1016
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(190, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(18, 13)
        Me.Label3.TabIndex = 1021
        Me.Label3.Text = "ks"
        '
        'ckbDepositRequired
        '
        Me.ckbDepositRequired.AutoSize = True
        Me.ckbDepositRequired.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.BindingSource, "DepositRequired", True))
        Me.ckbDepositRequired.Location = New System.Drawing.Point(15, 109)
        Me.ckbDepositRequired.Name = "ckbDepositRequired"
        Me.ckbDepositRequired.Size = New System.Drawing.Size(182, 17)
        Me.ckbDepositRequired.TabIndex = 1018
        Me.ckbDepositRequired.Text = "Zboží vyžaduje zaplacení zálohy"
        Me.ckbDepositRequired.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.ToolStripContainer2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 205)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 201)
        Me.GroupBox1.TabIndex = 1030
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Balení"
        '
        'ToolStripContainer2
        '
        Me.ToolStripContainer2.BottomToolStripPanelVisible = False
        '
        'ToolStripContainer2.ContentPanel
        '
        Me.ToolStripContainer2.ContentPanel.Controls.Add(Me.ParcelBGV)
        Me.ToolStripContainer2.ContentPanel.Size = New System.Drawing.Size(194, 157)
        Me.ToolStripContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer2.LeftToolStripPanelVisible = False
        Me.ToolStripContainer2.Location = New System.Drawing.Point(3, 16)
        Me.ToolStripContainer2.Name = "ToolStripContainer2"
        Me.ToolStripContainer2.RightToolStripPanelVisible = False
        Me.ToolStripContainer2.Size = New System.Drawing.Size(194, 182)
        Me.ToolStripContainer2.TabIndex = 1
        Me.ToolStripContainer2.Text = "ToolStripContainer2"
        '
        'ToolStripContainer2.TopToolStripPanel
        '
        Me.ToolStripContainer2.TopToolStripPanel.Controls.Add(Me.tsBuy)
        '
        'ParcelBGV
        '
        Me.ParcelBGV.AllowUserToAddRows = False
        Me.ParcelBGV.AllowUserToDeleteRows = False
        Me.ParcelBGV.AllowUserToOrderColumns = True
        Me.ParcelBGV.AllowUserToResizeRows = False
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ParcelBGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.ParcelBGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ParcelBGV.DefaultCellStyle = DataGridViewCellStyle14
        Me.ParcelBGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ParcelBGV.Location = New System.Drawing.Point(0, 0)
        Me.ParcelBGV.Name = "ParcelBGV"
        Me.ParcelBGV.ReadOnly = True
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ParcelBGV.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.ParcelBGV.RowHeadersWidth = 30
        Me.ParcelBGV.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ParcelBGV.RowTemplate.Height = 18
        Me.ParcelBGV.RowTemplate.ReadOnly = True
        Me.ParcelBGV.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ParcelBGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ParcelBGV.Size = New System.Drawing.Size(194, 157)
        Me.ParcelBGV.TabIndex = 0
        Me.ParcelBGV.UseSort = True
        Me.ParcelBGV.ViewName = "product_parcel"
        Me.ParcelBGV.ViewProvider = Nothing
        '
        'tsBuy
        '
        Me.tsBuy.Dock = System.Windows.Forms.DockStyle.None
        Me.tsBuy.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddParcelButton, Me.EditParcelButton, Me.RemoveParcelButton})
        Me.tsBuy.Location = New System.Drawing.Point(3, 0)
        Me.tsBuy.Name = "tsBuy"
        Me.tsBuy.Size = New System.Drawing.Size(81, 25)
        Me.tsBuy.TabIndex = 0
        '
        'AddParcelButton
        '
        Me.AddParcelButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AddParcelButton.Image = My.Resources.Resources.add_16x16
        Me.AddParcelButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AddParcelButton.Name = "AddParcelButton"
        Me.AddParcelButton.Size = New System.Drawing.Size(23, 22)
        Me.AddParcelButton.Text = "&Přidat"
        '
        'EditParcelButton
        '
        Me.EditParcelButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.EditParcelButton.Image = My.Resources.Resources.edit_16x16
        Me.EditParcelButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EditParcelButton.Name = "EditParcelButton"
        Me.EditParcelButton.Size = New System.Drawing.Size(23, 22)
        Me.EditParcelButton.Text = "&Opravit"
        '
        'RemoveParcelButton
        '
        Me.RemoveParcelButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RemoveParcelButton.Image = My.Resources.Resources.remove_16x16
        Me.RemoveParcelButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RemoveParcelButton.Name = "RemoveParcelButton"
        Me.RemoveParcelButton.Size = New System.Drawing.Size(23, 22)
        Me.RemoveParcelButton.Text = "&Smazat"
        '
        'VatComboBox
        '
        Me.VatComboBox.DisplayMember = "Value"
        Me.VatComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VatComboBox.FormattingEnabled = True
        Me.VatComboBox.Location = New System.Drawing.Point(78, 59)
        Me.VatComboBox.Name = "VatComboBox"
        Me.VatComboBox.Size = New System.Drawing.Size(130, 21)
        Me.VatComboBox.TabIndex = 1010
        Me.VatComboBox.ValueMember = "Key"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(42, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 1032
        Me.Label4.Text = "DPH"
        '
        'EnabledCheckBox
        '
        Me.EnabledCheckBox.AutoSize = True
        Me.EnabledCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.BindingSource, "Enabled", True))
        Me.EnabledCheckBox.Location = New System.Drawing.Point(15, 182)
        Me.EnabledCheckBox.Name = "ArchivedCheckBox"
        Me.EnabledCheckBox.Size = New System.Drawing.Size(127, 17)
        Me.EnabledCheckBox.TabIndex = 1033
        Me.EnabledCheckBox.Text = "Zboží je aktivní"
        Me.EnabledCheckBox.UseVisualStyleBackColor = True
        '
        'DepositCheckBox
        '
        Me.DepositCheckBox.AutoSize = True
        Me.DepositCheckBox.Enabled = False
        Me.DepositCheckBox.Location = New System.Drawing.Point(15, 133)
        Me.DepositCheckBox.Name = "DepositCheckBox"
        Me.DepositCheckBox.Size = New System.Drawing.Size(148, 17)
        Me.DepositCheckBox.TabIndex = 1019
        Me.DepositCheckBox.Text = "Použít fixní částku zálohy"
        Me.DepositCheckBox.UseVisualStyleBackColor = True
        '
        'DepositTextBox
        '
        Me.DepositTextBox.Decimals = 2
        Me.DepositTextBox.Enabled = False
        Me.DepositTextBox.Location = New System.Drawing.Point(78, 156)
        Me.DepositTextBox.Name = "DepositTextBox"
        Me.DepositTextBox.Size = New System.Drawing.Size(100, 20)
        Me.DepositTextBox.TabIndex = 1020
        Me.DepositTextBox.Text = "0,00"
        Me.DepositTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.DepositTextBox.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'DepositCurrencyLabel
        '
        Me.DepositCurrencyLabel.AutoSize = True
        Me.DepositCurrencyLabel.Enabled = False
        Me.DepositCurrencyLabel.Location = New System.Drawing.Point(184, 159)
        Me.DepositCurrencyLabel.Name = "DepositCurrencyLabel"
        Me.DepositCurrencyLabel.Size = New System.Drawing.Size(20, 13)
        Me.DepositCurrencyLabel.TabIndex = 1036
        Me.DepositCurrencyLabel.Text = "Kč"
        '
        'DetailForm
        '
        Me.ClientSize = New System.Drawing.Size(224, 418)
        Me.Controls.Add(Me.DepositTextBox)
        Me.Controls.Add(Me.DepositCurrencyLabel)
        Me.Controls.Add(Me.DepositCheckBox)
        Me.Controls.Add(Me.EnabledCheckBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.VatComboBox)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ckbDepositRequired)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtQuantityOptimal)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.dtpCreateDate)
        Me.Controls.Add(Me.Label1)
        Me.DataSource = GetType(Ralvaro.Platform.Database.Product)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(240, 200)
        Me.Name = "DetailForm"
        Me.Text = "Podrobnosti zboží"
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ToolStripContainer2.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer2.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer2.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer2.ResumeLayout(False)
        Me.ToolStripContainer2.PerformLayout()
        CType(Me.ParcelBGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsBuy.ResumeLayout(False)
        Me.tsBuy.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents dtpCreateDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtQuantityOptimal As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ckbDepositRequired As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStripContainer2 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents ParcelBGV As BasicGridView
    Friend WithEvents tsBuy As System.Windows.Forms.ToolStrip
    Friend WithEvents AddParcelButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EditParcelButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RemoveParcelButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents VatComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents EnabledCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DepositCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DepositTextBox As Ralvaro.App.Desktop.Controls.DecimalTextBox
    Friend WithEvents DepositCurrencyLabel As System.Windows.Forms.Label
End Class
End Namespace
