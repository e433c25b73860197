Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CashPaymentForm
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
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.RemunerationButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.RemunerationSellMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemunerationInvoiceMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemunerationSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.RemunerationShowMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemunerationRemoveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbCustomer = New System.Windows.Forms.ToolStripDropDownButton()
        Me.CustomerSelectMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomerRemoveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbChangeAddress = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.PdfButton = New System.Windows.Forms.ToolStripButton()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.DicTextBox = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.IcoTextBox = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.PhoneTextBox = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.EmailTextBox = New System.Windows.Forms.TextBox()
        Me.gbPayment = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.AmountTextBox = New Ralvaro.App.Desktop.Controls.DecimalTextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.gbAddress = New System.Windows.Forms.GroupBox()
        Me.AddressPanel = New Ralvaro.App.Desktop.Controls.AddressPanel()
        Me.SellGroupBox = New Ralvaro.App.Desktop.Forms.Payment.SellGroupBox()
        Me.InvoiceGroupBox = New Ralvaro.App.Desktop.Forms.Payment.InvoiceGroupBox()
        Me.tsMain.SuspendLayout()
        Me.gbPayment.SuspendLayout()
        Me.gbAddress.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel, Me.ToolStripSeparator1, Me.RemunerationButton, Me.tsbCustomer, Me.tsbPrint, Me.PdfButton})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(510, 25)
        Me.tsMain.TabIndex = 114
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbOK
        '
        Me.tsbOK.Image = My.Resources.Resources.ok_16
        Me.tsbOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOK.Name = "tsbOK"
        Me.tsbOK.Size = New System.Drawing.Size(43, 22)
        Me.tsbOK.Text = "OK"
        Me.tsbOK.ToolTipText = "Uložení objednávky.    Enter"
        '
        'tsbCancel
        '
        Me.tsbCancel.Image = My.Resources.Resources.cancel_16
        Me.tsbCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancel.Name = "tsbCancel"
        Me.tsbCancel.Size = New System.Drawing.Size(57, 22)
        Me.tsbCancel.Text = "Zrušit"
        Me.tsbCancel.ToolTipText = "Zrušení změn v objednávce.    Esc"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'RemunerationButton
        '
        Me.RemunerationButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemunerationSellMenuItem, Me.RemunerationInvoiceMenuItem, Me.RemunerationSeparator, Me.RemunerationShowMenuItem, Me.RemunerationRemoveMenuItem})
        Me.RemunerationButton.Image = My.Resources.Resources.money_16x16
        Me.RemunerationButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RemunerationButton.Name = "RemunerationButton"
        Me.RemunerationButton.Size = New System.Drawing.Size(74, 22)
        Me.RemunerationButton.Text = "Ú&hrada"
        '
        'RemunerationSellMenuItem
        '
        Me.RemunerationSellMenuItem.Image = My.Resources.Resources.order_16
        Me.RemunerationSellMenuItem.Name = "RemunerationSellMenuItem"
        Me.RemunerationSellMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.RemunerationSellMenuItem.Text = "&Vybrat objednávku"
        '
        'RemunerationInvoiceMenuItem
        '
        Me.RemunerationInvoiceMenuItem.Image = My.Resources.Resources.invoice
        Me.RemunerationInvoiceMenuItem.Name = "RemunerationInvoiceMenuItem"
        Me.RemunerationInvoiceMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.RemunerationInvoiceMenuItem.Text = "Vybrat faktu&ru"
        '
        'RemunerationSeparator
        '
        Me.RemunerationSeparator.Name = "RemunerationSeparator"
        Me.RemunerationSeparator.Size = New System.Drawing.Size(170, 6)
        '
        'RemunerationShowMenuItem
        '
        Me.RemunerationShowMenuItem.Image = My.Resources.Resources.edit_16x16
        Me.RemunerationShowMenuItem.Name = "RemunerationShowMenuItem"
        Me.RemunerationShowMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.RemunerationShowMenuItem.Text = "Z&obrazit úhradu"
        '
        'RemunerationRemoveMenuItem
        '
        Me.RemunerationRemoveMenuItem.Image = My.Resources.Resources.link_delete_16
        Me.RemunerationRemoveMenuItem.Name = "RemunerationRemoveMenuItem"
        Me.RemunerationRemoveMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.RemunerationRemoveMenuItem.Text = "Od&stranit úhradu"
        '
        'tsbCustomer
        '
        Me.tsbCustomer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CustomerSelectMenuItem, Me.CustomerRemoveMenuItem, Me.ToolStripSeparator2, Me.tsbChangeAddress})
        Me.tsbCustomer.Image = My.Resources.Resources.customer_16
        Me.tsbCustomer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCustomer.Name = "tsbCustomer"
        Me.tsbCustomer.Size = New System.Drawing.Size(82, 22)
        Me.tsbCustomer.Text = "&Zákazník"
        Me.tsbCustomer.ToolTipText = "Zobrazí možné akce s adresou a kontaktními údaji zákazníka.    Alt+Z"
        '
        'CustomerSelectMenuItem
        '
        Me.CustomerSelectMenuItem.Image = My.Resources.Resources.address_book_open_16
        Me.CustomerSelectMenuItem.Name = "CustomerSelectMenuItem"
        Me.CustomerSelectMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.CustomerSelectMenuItem.Text = "&Vybrat z adresáře"
        Me.CustomerSelectMenuItem.ToolTipText = "Vybere adresu a kontaktní údaje zákazníka z adresáře.    Alt+Z+V"
        '
        'CustomerRemoveMenuItem
        '
        Me.CustomerRemoveMenuItem.Image = My.Resources.Resources.customer_minus_16
        Me.CustomerRemoveMenuItem.Name = "CustomerRemoveMenuItem"
        Me.CustomerRemoveMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.CustomerRemoveMenuItem.Text = "&Odebrat zákazníka"
        Me.CustomerRemoveMenuItem.ToolTipText = "Odebere zákazníka z platby a vymaže jeho adresu a kontaktní údaje.   Alt+Z+O"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(167, 6)
        '
        'tsbChangeAddress
        '
        Me.tsbChangeAddress.Image = My.Resources.Resources.address_book_pencil_16
        Me.tsbChangeAddress.Name = "tsbChangeAddress"
        Me.tsbChangeAddress.Size = New System.Drawing.Size(170, 22)
        Me.tsbChangeAddress.Text = "&Upravit adresu"
        Me.tsbChangeAddress.ToolTipText = "Uvolní kolonky pro změnu adresy. Vazba platby na zákazníka v adresáži zůstane zac" &
    "hována.    Alt+Z+U"
        '
        'tsbPrint
        '
        Me.tsbPrint.Image = My.Resources.Resources.print_16x16
        Me.tsbPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(56, 22)
        Me.tsbPrint.Text = "&Tisk"
        Me.tsbPrint.ToolTipText = "Zobrazí možnosti tisku aktuální objednávky.    Alt+T"
        '
        'PdfButton
        '
        Me.PdfButton.Image = My.Resources.Resources.pdf
        Me.PdfButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PdfButton.Name = "PdfButton"
        Me.PdfButton.Size = New System.Drawing.Size(48, 22)
        Me.PdfButton.Text = "P&DF"
        Me.PdfButton.ToolTipText = "Exportovat do PDF (Alt+D)"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(293, 255)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(25, 13)
        Me.Label17.TabIndex = 99
        Me.Label17.Text = "DIČ"
        '
        'DicTextBox
        '
        Me.DicTextBox.Location = New System.Drawing.Point(324, 252)
        Me.DicTextBox.MaxLength = 20
        Me.DicTextBox.Name = "DicTextBox"
        Me.DicTextBox.Size = New System.Drawing.Size(165, 20)
        Me.DicTextBox.TabIndex = 5
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(293, 235)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(25, 13)
        Me.Label16.TabIndex = 97
        Me.Label16.Text = "IČO"
        '
        'IcoTextBox
        '
        Me.IcoTextBox.Location = New System.Drawing.Point(324, 232)
        Me.IcoTextBox.MaxLength = 11
        Me.IcoTextBox.Name = "IcoTextBox"
        Me.IcoTextBox.Size = New System.Drawing.Size(165, 20)
        Me.IcoTextBox.TabIndex = 4
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(275, 209)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 13)
        Me.Label14.TabIndex = 95
        Me.Label14.Text = "Telefon"
        '
        'PhoneTextBox
        '
        Me.PhoneTextBox.Location = New System.Drawing.Point(324, 206)
        Me.PhoneTextBox.MaxLength = 20
        Me.PhoneTextBox.Name = "PhoneTextBox"
        Me.PhoneTextBox.Size = New System.Drawing.Size(165, 20)
        Me.PhoneTextBox.TabIndex = 3
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(283, 189)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 13)
        Me.Label13.TabIndex = 93
        Me.Label13.Text = "E-mail"
        '
        'EmailTextBox
        '
        Me.EmailTextBox.Location = New System.Drawing.Point(324, 186)
        Me.EmailTextBox.MaxLength = 100
        Me.EmailTextBox.Name = "EmailTextBox"
        Me.EmailTextBox.Size = New System.Drawing.Size(165, 20)
        Me.EmailTextBox.TabIndex = 2
        '
        'gbPayment
        '
        Me.gbPayment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbPayment.Controls.Add(Me.Label15)
        Me.gbPayment.Controls.Add(Me.DatePicker)
        Me.gbPayment.Controls.Add(Me.AmountTextBox)
        Me.gbPayment.Controls.Add(Me.Label21)
        Me.gbPayment.Controls.Add(Me.Label24)
        Me.gbPayment.Location = New System.Drawing.Point(12, 28)
        Me.gbPayment.Name = "gbPayment"
        Me.gbPayment.Size = New System.Drawing.Size(215, 68)
        Me.gbPayment.TabIndex = 0
        Me.gbPayment.TabStop = False
        Me.gbPayment.Text = "Platba"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(182, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(20, 13)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = "Kč"
        '
        'DatePicker
        '
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DatePicker.Location = New System.Drawing.Point(60, 38)
        Me.DatePicker.Name = "DatePicker"
        Me.DatePicker.Size = New System.Drawing.Size(120, 20)
        Me.DatePicker.TabIndex = 1
        '
        'AmountTextBox
        '
        Me.AmountTextBox.Decimals = 2
        Me.AmountTextBox.Location = New System.Drawing.Point(60, 17)
        Me.AmountTextBox.Name = "AmountTextBox"
        Me.AmountTextBox.Size = New System.Drawing.Size(120, 20)
        Me.AmountTextBox.TabIndex = 0
        Me.AmountTextBox.Text = "0,00"
        Me.AmountTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.AmountTextBox.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(16, 41)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(38, 13)
        Me.Label21.TabIndex = 18
        Me.Label21.Text = "Datum"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(14, 20)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(40, 13)
        Me.Label24.TabIndex = 17
        Me.Label24.Text = "Částka"
        '
        'gbAddress
        '
        Me.gbAddress.Controls.Add(Me.AddressPanel)
        Me.gbAddress.Location = New System.Drawing.Point(241, 28)
        Me.gbAddress.Name = "gbAddress"
        Me.gbAddress.Size = New System.Drawing.Size(257, 148)
        Me.gbAddress.TabIndex = 1
        Me.gbAddress.TabStop = False
        Me.gbAddress.Text = "Zákazník"
        '
        'AddressPanel
        '
        Me.AddressPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AddressPanel.Location = New System.Drawing.Point(6, 15)
        Me.AddressPanel.MaximumSize = New System.Drawing.Size(400, 127)
        Me.AddressPanel.MinimumSize = New System.Drawing.Size(200, 127)
        Me.AddressPanel.Name = "AddressPanel"
        Me.AddressPanel.Size = New System.Drawing.Size(245, 127)
        Me.AddressPanel.TabIndex = 0
        '
        'SellGroupBox
        '
        Me.SellGroupBox.Location = New System.Drawing.Point(12, 125)
        Me.SellGroupBox.Name = "SellGroupBox"
        Me.SellGroupBox.Size = New System.Drawing.Size(215, 150)
        Me.SellGroupBox.TabIndex = 115
        '
        'InvoiceGroupBox
        '
        Me.InvoiceGroupBox.Location = New System.Drawing.Point(12, 102)
        Me.InvoiceGroupBox.Name = "InvoiceGroupBox"
        Me.InvoiceGroupBox.Size = New System.Drawing.Size(215, 173)
        Me.InvoiceGroupBox.TabIndex = 116
        '
        'CashPaymentForm
        '
        Me.ClientSize = New System.Drawing.Size(510, 287)
        Me.Controls.Add(Me.InvoiceGroupBox)
        Me.Controls.Add(Me.SellGroupBox)
        Me.Controls.Add(Me.gbAddress)
        Me.Controls.Add(Me.gbPayment)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.EmailTextBox)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.PhoneTextBox)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.IcoTextBox)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.DicTextBox)
        Me.Controls.Add(Me.Label17)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(526, 325)
        Me.Name = "CashPaymentForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Hotovostní platba"
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.gbPayment.ResumeLayout(False)
        Me.gbPayment.PerformLayout()
        Me.gbAddress.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents tsMain As ToolStrip
    Private WithEvents tsbOK As ToolStripButton
    Private WithEvents tsbCancel As ToolStripButton
    Private WithEvents Label17 As Label
    Private WithEvents DicTextBox As TextBox
    Private WithEvents Label16 As Label
    Private WithEvents IcoTextBox As TextBox
    Private WithEvents Label14 As Label
    Private WithEvents PhoneTextBox As TextBox
    Private WithEvents Label13 As Label
    Private WithEvents EmailTextBox As TextBox
    Private WithEvents ToolStripSeparator1 As ToolStripSeparator
    Private WithEvents tsbPrint As ToolStripDropDownButton
    Private WithEvents tsbCustomer As ToolStripDropDownButton
    Private WithEvents CustomerSelectMenuItem As ToolStripMenuItem
    Private WithEvents CustomerRemoveMenuItem As ToolStripMenuItem
    Private WithEvents RemunerationShowMenuItem As ToolStripMenuItem
    Private WithEvents RemunerationRemoveMenuItem As ToolStripMenuItem
    Private WithEvents gbPayment As GroupBox
    Private WithEvents Label15 As Label
    Private WithEvents DatePicker As DateTimePicker
    Private WithEvents AmountTextBox As Controls.DecimalTextBox
    Private WithEvents Label21 As Label
    Private WithEvents Label24 As Label
    Private WithEvents gbAddress As GroupBox
    Private WithEvents ToolStripSeparator2 As ToolStripSeparator
    Private WithEvents tsbChangeAddress As ToolStripMenuItem
    Private WithEvents AddressPanel As Controls.AddressPanel
    Private WithEvents SellGroupBox As Payment.SellGroupBox
    Private WithEvents RemunerationInvoiceMenuItem As ToolStripMenuItem
    Private WithEvents RemunerationButton As ToolStripDropDownButton
    Private WithEvents RemunerationSellMenuItem As ToolStripMenuItem
    Private WithEvents InvoiceGroupBox As Payment.InvoiceGroupBox
    Private WithEvents RemunerationSeparator As ToolStripSeparator
    Private WithEvents PdfButton As ToolStripButton
End Class
End Namespace
