Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InvoiceForm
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateDuePicker = New System.Windows.Forms.DateTimePicker()
        Me.NoteGroupBox = New System.Windows.Forms.GroupBox()
        Me.NoteTextBox = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.DicTextBox = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.IcoTextBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DateTaxedPicker = New System.Windows.Forms.DateTimePicker()
        Me.gbAddress = New System.Windows.Forms.GroupBox()
        Me.AddressPanel = New Ralvaro.App.Desktop.Controls.AddressPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DateCreatedPicker = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NumberTextBox = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PaymentButton = New System.Windows.Forms.ToolStripButton()
        Me.tsOutgoing = New System.Windows.Forms.ToolStrip()
        Me.AddConfigurationButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.AddNewItemButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddSellItemButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditConfigurationButton = New System.Windows.Forms.ToolStripButton()
        Me.RemoveConfigurationButton = New System.Windows.Forms.ToolStripButton()
        Me.PriceLabel = New System.Windows.Forms.ToolStripLabel()
        Me.ItemBGV = New BasicGridView(Me.components)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.NoteGroupBox.SuspendLayout()
        Me.gbAddress.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.tsOutgoing.SuspendLayout()
        CType(Me.ItemBGV, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.DateDuePicker)
        Me.SplitContainer1.Panel1.Controls.Add(Me.NoteGroupBox)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label17)
        Me.SplitContainer1.Panel1.Controls.Add(Me.DicTextBox)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label16)
        Me.SplitContainer1.Panel1.Controls.Add(Me.IcoTextBox)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.DateTaxedPicker)
        Me.SplitContainer1.Panel1.Controls.Add(Me.gbAddress)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label6)
        Me.SplitContainer1.Panel1.Controls.Add(Me.DateCreatedPicker)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.NumberTextBox)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ToolStrip1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.tsOutgoing)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ItemBGV)
        Me.SplitContainer1.Panel2MinSize = 0
        Me.SplitContainer1.Size = New System.Drawing.Size(289, 531)
        Me.SplitContainer1.SplitterDistance = 400
        Me.SplitContainer1.TabIndex = 86
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(64, 98)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 13)
        Me.Label2.TabIndex = 117
        Me.Label2.Text = "Datum splatnosti"
        '
        'DateDuePicker
        '
        Me.DateDuePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateDuePicker.Location = New System.Drawing.Point(155, 95)
        Me.DateDuePicker.Name = "DateDuePicker"
        Me.DateDuePicker.Size = New System.Drawing.Size(114, 20)
        Me.DateDuePicker.TabIndex = 3
        '
        'NoteGroupBox
        '
        Me.NoteGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NoteGroupBox.Controls.Add(Me.NoteTextBox)
        Me.NoteGroupBox.Location = New System.Drawing.Point(12, 321)
        Me.NoteGroupBox.Name = "NoteGroupBox"
        Me.NoteGroupBox.Size = New System.Drawing.Size(265, 76)
        Me.NoteGroupBox.TabIndex = 8
        Me.NoteGroupBox.TabStop = False
        Me.NoteGroupBox.Text = "Poznámka"
        '
        'NoteTextBox
        '
        Me.NoteTextBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NoteTextBox.Location = New System.Drawing.Point(6, 20)
        Me.NoteTextBox.Multiline = True
        Me.NoteTextBox.Name = "NoteTextBox"
        Me.NoteTextBox.Size = New System.Drawing.Size(254, 50)
        Me.NoteTextBox.TabIndex = 0
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(64, 298)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(25, 13)
        Me.Label17.TabIndex = 114
        Me.Label17.Text = "DIČ"
        '
        'DicTextBox
        '
        Me.DicTextBox.Location = New System.Drawing.Point(95, 295)
        Me.DicTextBox.MaxLength = 20
        Me.DicTextBox.Name = "DicTextBox"
        Me.DicTextBox.Size = New System.Drawing.Size(173, 20)
        Me.DicTextBox.TabIndex = 7
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(64, 278)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(25, 13)
        Me.Label16.TabIndex = 112
        Me.Label16.Text = "IČO"
        '
        'IcoTextBox
        '
        Me.IcoTextBox.Location = New System.Drawing.Point(95, 275)
        Me.IcoTextBox.MaxLength = 11
        Me.IcoTextBox.Name = "IcoTextBox"
        Me.IcoTextBox.Size = New System.Drawing.Size(173, 20)
        Me.IcoTextBox.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(134, 13)
        Me.Label1.TabIndex = 101
        Me.Label1.Text = "Datum zdanitelného plnění"
        '
        'DateTaxedPicker
        '
        Me.DateTaxedPicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTaxedPicker.Location = New System.Drawing.Point(155, 74)
        Me.DateTaxedPicker.Name = "DateTaxedPicker"
        Me.DateTaxedPicker.Size = New System.Drawing.Size(114, 20)
        Me.DateTaxedPicker.TabIndex = 2
        '
        'gbAddress
        '
        Me.gbAddress.Controls.Add(Me.AddressPanel)
        Me.gbAddress.Location = New System.Drawing.Point(12, 121)
        Me.gbAddress.Name = "gbAddress"
        Me.gbAddress.Size = New System.Drawing.Size(265, 148)
        Me.gbAddress.TabIndex = 5
        Me.gbAddress.TabStop = False
        Me.gbAddress.Text = "Odběratel"
        '
        'AddressPanel
        '
        Me.AddressPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AddressPanel.Location = New System.Drawing.Point(6, 15)
        Me.AddressPanel.MaximumSize = New System.Drawing.Size(400, 127)
        Me.AddressPanel.MinimumSize = New System.Drawing.Size(200, 127)
        Me.AddressPanel.Name = "AddressPanel"
        Me.AddressPanel.Size = New System.Drawing.Size(253, 127)
        Me.AddressPanel.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(61, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 13)
        Me.Label6.TabIndex = 98
        Me.Label6.Text = "Datum vystavení"
        '
        'DateCreatedPicker
        '
        Me.DateCreatedPicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateCreatedPicker.Location = New System.Drawing.Point(155, 53)
        Me.DateCreatedPicker.Name = "DateCreatedPicker"
        Me.DateCreatedPicker.Size = New System.Drawing.Size(114, 20)
        Me.DateCreatedPicker.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(83, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 13)
        Me.Label3.TabIndex = 95
        Me.Label3.Text = "Číslo faktury"
        '
        'NumberTextBox
        '
        Me.NumberTextBox.Enabled = False
        Me.NumberTextBox.Location = New System.Drawing.Point(155, 32)
        Me.NumberTextBox.MaxLength = 255
        Me.NumberTextBox.Name = "NumberTextBox"
        Me.NumberTextBox.Size = New System.Drawing.Size(114, 20)
        Me.NumberTextBox.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel, Me.ToolStripSeparator1, Me.PaymentButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(289, 25)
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
        'PaymentButton
        '
        Me.PaymentButton.Image = My.Resources.Resources.money_16x16
        Me.PaymentButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PaymentButton.Name = "PaymentButton"
        Me.PaymentButton.Size = New System.Drawing.Size(60, 22)
        Me.PaymentButton.Text = "&Platby"
        Me.PaymentButton.ToolTipText = "Zobrazí platby evidované k této objednávce. (Alt+P)"
        '
        'tsOutgoing
        '
        Me.tsOutgoing.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddConfigurationButton, Me.EditConfigurationButton, Me.RemoveConfigurationButton, Me.PriceLabel})
        Me.tsOutgoing.Location = New System.Drawing.Point(0, 0)
        Me.tsOutgoing.Name = "tsOutgoing"
        Me.tsOutgoing.Size = New System.Drawing.Size(289, 25)
        Me.tsOutgoing.TabIndex = 126
        '
        'AddConfigurationButton
        '
        Me.AddConfigurationButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddNewItemButton, Me.AddSellItemButton})
        Me.AddConfigurationButton.Image = My.Resources.Resources.add_16x16
        Me.AddConfigurationButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AddConfigurationButton.Name = "AddConfigurationButton"
        Me.AddConfigurationButton.Size = New System.Drawing.Size(67, 22)
        Me.AddConfigurationButton.Text = "&Přidat"
        Me.AddConfigurationButton.ToolTipText = "Zobrazí nabídku pro přidání seriového čísla."
        '
        'AddNewItemButton
        '
        Me.AddNewItemButton.Name = "AddNewItemButton"
        Me.AddNewItemButton.Size = New System.Drawing.Size(217, 22)
        Me.AddNewItemButton.Text = "Přidat novou položku"
        '
        'AddSellItemButton
        '
        Me.AddSellItemButton.Name = "AddSellItemButton"
        Me.AddSellItemButton.Size = New System.Drawing.Size(217, 22)
        Me.AddSellItemButton.Text = "Vybrat položku objednávky"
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
        'PriceLabel
        '
        Me.PriceLabel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.PriceLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.PriceLabel.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.PriceLabel.Name = "PriceLabel"
        Me.PriceLabel.Size = New System.Drawing.Size(35, 22)
        Me.PriceLabel.Text = "Price"
        '
        'ItemBGV
        '
        Me.ItemBGV.AllowUserToAddRows = False
        Me.ItemBGV.AllowUserToDeleteRows = False
        Me.ItemBGV.AllowUserToOrderColumns = True
        Me.ItemBGV.AllowUserToResizeRows = False
        Me.ItemBGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemBGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.ItemBGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemBGV.DefaultCellStyle = DataGridViewCellStyle2
        Me.ItemBGV.Location = New System.Drawing.Point(0, 25)
        Me.ItemBGV.Margin = New System.Windows.Forms.Padding(0)
        Me.ItemBGV.Name = "ItemBGV"
        Me.ItemBGV.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemBGV.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.ItemBGV.RowHeadersWidth = 30
        Me.ItemBGV.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ItemBGV.RowTemplate.Height = 18
        Me.ItemBGV.RowTemplate.ReadOnly = True
        Me.ItemBGV.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemBGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ItemBGV.Size = New System.Drawing.Size(289, 102)
        Me.ItemBGV.TabIndex = 125
        Me.ItemBGV.UseSort = True
        Me.ItemBGV.ViewName = "invoice_item"
        Me.ItemBGV.ViewProvider = Nothing
        '
        'InvoiceForm
        '
        Me.ClientSize = New System.Drawing.Size(289, 531)
        Me.Controls.Add(Me.SplitContainer1)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(305, 570)
        Me.Name = "InvoiceForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Faktura"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.NoteGroupBox.ResumeLayout(False)
        Me.NoteGroupBox.PerformLayout()
        Me.gbAddress.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.tsOutgoing.ResumeLayout(False)
        Me.tsOutgoing.PerformLayout()
        CType(Me.ItemBGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents DateCreatedPicker As System.Windows.Forms.DateTimePicker
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents NumberTextBox As System.Windows.Forms.TextBox
    Private WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Private WithEvents tsbOK As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tsOutgoing As System.Windows.Forms.ToolStrip
    Private WithEvents EditConfigurationButton As System.Windows.Forms.ToolStripButton
    Private WithEvents RemoveConfigurationButton As System.Windows.Forms.ToolStripButton
    Private WithEvents ItemBGV As BasicGridView
    Private WithEvents AddConfigurationButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents AddNewItemButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddSellItemButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gbAddress As GroupBox
    Friend WithEvents AddressPanel As Controls.AddressPanel
    Private WithEvents Label1 As Label
    Private WithEvents DateTaxedPicker As DateTimePicker
    Friend WithEvents PriceLabel As ToolStripLabel
    Friend WithEvents Label17 As Label
    Friend WithEvents DicTextBox As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents IcoTextBox As TextBox
    Private WithEvents PaymentButton As ToolStripButton
    Private WithEvents NoteTextBox As TextBox
    Private WithEvents NoteGroupBox As GroupBox
    Private WithEvents Label2 As Label
    Private WithEvents DateDuePicker As DateTimePicker
End Class
End Namespace
