Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SellForm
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
        Me.components = New System.ComponentModel.Container
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.CustomerScorePanel = New System.Windows.Forms.Panel
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtIdentifier = New System.Windows.Forms.TextBox
        Me.DeliveryTypeComboBox = New System.Windows.Forms.ComboBox
        Me.PaymentTypeComboBox = New System.Windows.Forms.ComboBox
        Me.lblPaid = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.cmdBankChoose = New System.Windows.Forms.Button
        Me.txtBank = New System.Windows.Forms.TextBox
        Me.txtAccount = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.tsMain = New System.Windows.Forms.ToolStrip
        Me.tsbOK = New System.Windows.Forms.ToolStripButton
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbPrint = New System.Windows.Forms.ToolStripDropDownButton
        Me.StatusDropDownButton = New System.Windows.Forms.ToolStripDropDownButton
        Me.tsbCustomer = New System.Windows.Forms.ToolStripDropDownButton
        Me.tsbSelectCustomer = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbRemoveCustomer = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbCreateCustomer = New System.Windows.Forms.ToolStripMenuItem
        Me.CustomerShowButton = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbCopyAddress = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbChangeAddress = New System.Windows.Forms.ToolStripMenuItem
        Me.EmailButton = New System.Windows.Forms.ToolStripDropDownButton
        Me.EmailCreateButton = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.EmailDisplayButton = New System.Windows.Forms.ToolStripMenuItem
        Me.InvoiceButton = New System.Windows.Forms.ToolStripButton
        Me.PaymentButton = New System.Windows.Forms.ToolStripButton
        Me.ParcelButton = New System.Windows.Forms.ToolStripDropDownButton
        Me.AddParcelButton = New System.Windows.Forms.ToolStripMenuItem
        Me.AddBarcodeButton = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ShowParcelButton = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbHistory = New System.Windows.Forms.ToolStripButton
        Me.StatusComboBox = New System.Windows.Forms.ComboBox
        Me.txtVariab = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtNote = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.dtpCreateDate = New System.Windows.Forms.DateTimePicker
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtDic = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtIco = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtPhone = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.tcAddress = New System.Windows.Forms.TabControl
        Me.tpInvAddress = New System.Windows.Forms.TabPage
        Me.InvAddressPanel = New Ralvaro.App.Desktop.Controls.AddressPanel
        Me.tpPostAddress = New System.Windows.Forms.TabPage
        Me.PostAddressPanel = New Ralvaro.App.Desktop.Controls.AddressPanel
        Me.tsOutgoing = New System.Windows.Forms.ToolStrip
        Me.tsbAdd = New System.Windows.Forms.ToolStripDropDownButton
        Me.AddBlankButton = New System.Windows.Forms.ToolStripMenuItem
        Me.AddAssemblyButton = New System.Windows.Forms.ToolStripMenuItem
        Me.AddProductButton = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.AddPostageButton = New System.Windows.Forms.ToolStripMenuItem
        Me.AddDiscountButton = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.AddBuyButton = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbAddExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbEdit = New System.Windows.Forms.ToolStripButton
        Me.tsbRemove = New System.Windows.Forms.ToolStripButton
        Me.lblPrice = New System.Windows.Forms.ToolStripLabel
        Me.lblPriceHeader = New System.Windows.Forms.ToolStripLabel
        Me.tsbMoveSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.tsbUp = New System.Windows.Forms.ToolStripButton
        Me.tsbDown = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.IntegrationAukroItemButton = New System.Windows.Forms.ToolStripDropDownButton
        Me.IntegrationAukroItemPaymentButton = New System.Windows.Forms.ToolStripMenuItem
        Me.ItemBGV = New BasicGridView(Me.components)
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.tsMain.SuspendLayout()
        Me.tcAddress.SuspendLayout()
        Me.tpInvAddress.SuspendLayout()
        Me.tpPostAddress.SuspendLayout()
        Me.tsOutgoing.SuspendLayout()
        CType(Me.ItemBGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BindingSource
        '
        Me.BindingSource.DataSource = GetType(Ralvaro.Model.SellBase)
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.StatusLabel)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CustomerScorePanel)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label28)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtIdentifier)
        Me.SplitContainer1.Panel1.Controls.Add(Me.DeliveryTypeComboBox)
        Me.SplitContainer1.Panel1.Controls.Add(Me.PaymentTypeComboBox)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblPaid)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label27)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label26)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdBankChoose)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtBank)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtAccount)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label24)
        Me.SplitContainer1.Panel1.Controls.Add(Me.tsMain)
        Me.SplitContainer1.Panel1.Controls.Add(Me.StatusComboBox)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtVariab)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label22)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtNote)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label20)
        Me.SplitContainer1.Panel1.Controls.Add(Me.dtpCreateDate)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label19)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label18)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label15)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label17)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtDic)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label16)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtIco)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label14)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtPhone)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label13)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtEmail)
        Me.SplitContainer1.Panel1.Controls.Add(Me.tcAddress)
        Me.SplitContainer1.Panel1MinSize = 310
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.tsOutgoing)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ItemBGV)
        Me.SplitContainer1.Panel2MinSize = 50
        Me.SplitContainer1.Size = New System.Drawing.Size(510, 512)
        Me.SplitContainer1.SplitterDistance = 310
        Me.SplitContainer1.TabIndex = 93
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.BackColor = System.Drawing.SystemColors.Highlight
        Me.StatusLabel.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.StatusLabel.Location = New System.Drawing.Point(85, 44)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Padding = New System.Windows.Forms.Padding(1)
        Me.StatusLabel.Size = New System.Drawing.Size(65, 15)
        Me.StatusLabel.TabIndex = 127
        Me.StatusLabel.Text = "StatusLabel"
        Me.StatusLabel.Visible = False
        '
        'CustomerScorePanel
        '
        Me.CustomerScorePanel.BackgroundImage = My.Resources.Resources.bullet_green
        Me.CustomerScorePanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CustomerScorePanel.Location = New System.Drawing.Point(477, 38)
        Me.CustomerScorePanel.Name = "CustomerScorePanel"
        Me.CustomerScorePanel.Size = New System.Drawing.Size(16, 16)
        Me.CustomerScorePanel.TabIndex = 126
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(17, 117)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(62, 13)
        Me.Label28.TabIndex = 124
        Me.Label28.Text = "Identifikace"
        '
        'txtIdentifier
        '
        Me.txtIdentifier.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Identifier", True))
        Me.txtIdentifier.Location = New System.Drawing.Point(83, 114)
        Me.txtIdentifier.MaxLength = 50
        Me.txtIdentifier.Name = "txtIdentifier"
        Me.txtIdentifier.Size = New System.Drawing.Size(121, 20)
        Me.txtIdentifier.TabIndex = 5
        '
        'DeliveryTypeComboBox
        '
        Me.DeliveryTypeComboBox.DisplayMember = "Value"
        Me.DeliveryTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DeliveryTypeComboBox.FormattingEnabled = True
        Me.DeliveryTypeComboBox.Location = New System.Drawing.Point(83, 89)
        Me.DeliveryTypeComboBox.Name = "DeliveryTypeComboBox"
        Me.DeliveryTypeComboBox.Size = New System.Drawing.Size(121, 21)
        Me.DeliveryTypeComboBox.TabIndex = 3
        Me.DeliveryTypeComboBox.ValueMember = "Id"
        '
        'PaymentTypeComboBox
        '
        Me.PaymentTypeComboBox.DisplayMember = "Value"
        Me.PaymentTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PaymentTypeComboBox.FormattingEnabled = True
        Me.PaymentTypeComboBox.Location = New System.Drawing.Point(83, 65)
        Me.PaymentTypeComboBox.Name = "PaymentTypeComboBox"
        Me.PaymentTypeComboBox.Size = New System.Drawing.Size(121, 21)
        Me.PaymentTypeComboBox.TabIndex = 2
        Me.PaymentTypeComboBox.ValueMember = "Id"
        '
        'lblPaid
        '
        Me.lblPaid.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Paid", True, System.Windows.Forms.DataSourceUpdateMode.Never, Nothing, "C2"))
        Me.lblPaid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPaid.Location = New System.Drawing.Point(376, 289)
        Me.lblPaid.Name = "lblPaid"
        Me.lblPaid.Size = New System.Drawing.Size(115, 13)
        Me.lblPaid.TabIndex = 122
        Me.lblPaid.Text = "lblPaid"
        Me.lblPaid.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(314, 289)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(56, 13)
        Me.Label27.TabIndex = 121
        Me.Label27.Text = "Uhrazeno:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(49, 157)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(30, 13)
        Me.Label26.TabIndex = 120
        Me.Label26.Text = "Účet"
        '
        'cmdBankChoose
        '
        Me.cmdBankChoose.Location = New System.Drawing.Point(204, 154)
        Me.cmdBankChoose.Name = "cmdBankChoose"
        Me.cmdBankChoose.Size = New System.Drawing.Size(17, 20)
        Me.cmdBankChoose.TabIndex = 13
        Me.cmdBankChoose.Text = "...&ú"
        Me.cmdBankChoose.UseVisualStyleBackColor = True
        '
        'txtBank
        '
        Me.txtBank.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Bank", True))
        Me.txtBank.Location = New System.Drawing.Point(168, 154)
        Me.txtBank.MaxLength = 4
        Me.txtBank.Name = "txtBank"
        Me.txtBank.Size = New System.Drawing.Size(36, 20)
        Me.txtBank.TabIndex = 12
        '
        'txtAccount
        '
        Me.txtAccount.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Account", True))
        Me.txtAccount.Location = New System.Drawing.Point(83, 154)
        Me.txtAccount.MaxLength = 20
        Me.txtAccount.Name = "txtAccount"
        Me.txtAccount.Size = New System.Drawing.Size(79, 20)
        Me.txtAccount.TabIndex = 11
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(18, 137)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(61, 13)
        Me.Label24.TabIndex = 116
        Me.Label24.Text = "Var. symbol"
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel, Me.ToolStripSeparator1, Me.tsbPrint, Me.StatusDropDownButton, Me.tsbCustomer, Me.EmailButton, Me.InvoiceButton, Me.PaymentButton, Me.ParcelButton, Me.tsbHistory})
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
        'tsbPrint
        '
        Me.tsbPrint.Image = My.Resources.Resources.print_16x16
        Me.tsbPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(56, 22)
        Me.tsbPrint.Text = "&Tisk"
        Me.tsbPrint.ToolTipText = "Zobrazí možnosti tisku aktuální objednávky.    Alt+T"
        '
        'StatusDropDownButton
        '
        Me.StatusDropDownButton.Image = My.Resources.Resources.status_16
        Me.StatusDropDownButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.StatusDropDownButton.Name = "StatusDropDownButton"
        Me.StatusDropDownButton.Size = New System.Drawing.Size(58, 22)
        Me.StatusDropDownButton.Text = "&Stav"
        '
        'tsbCustomer
        '
        Me.tsbCustomer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSelectCustomer, Me.tsbRemoveCustomer, Me.tsbCreateCustomer, Me.CustomerShowButton, Me.ToolStripTextBox1, Me.tsbCopyAddress, Me.tsbChangeAddress})
        Me.tsbCustomer.Image = My.Resources.Resources.customer_16
        Me.tsbCustomer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCustomer.Name = "tsbCustomer"
        Me.tsbCustomer.Size = New System.Drawing.Size(82, 22)
        Me.tsbCustomer.Text = "&Zákazník"
        Me.tsbCustomer.ToolTipText = "Zobrazí možné akce s adresou a kontaktními údaji zákazníka.    Alt+Z"
        '
        'tsbSelectCustomer
        '
        Me.tsbSelectCustomer.Image = My.Resources.Resources.address_book_open_16
        Me.tsbSelectCustomer.Name = "tsbSelectCustomer"
        Me.tsbSelectCustomer.Size = New System.Drawing.Size(170, 22)
        Me.tsbSelectCustomer.Text = "Vybrat z &adresáře"
        Me.tsbSelectCustomer.ToolTipText = "Vybere adresu a kontaktní údaje zákazníka z adresáře.    Alt+Z+A"
        '
        'tsbRemoveCustomer
        '
        Me.tsbRemoveCustomer.Image = My.Resources.Resources.customer_minus_16
        Me.tsbRemoveCustomer.Name = "tsbRemoveCustomer"
        Me.tsbRemoveCustomer.Size = New System.Drawing.Size(170, 22)
        Me.tsbRemoveCustomer.Text = "Odebr&at zákazníka"
        Me.tsbRemoveCustomer.ToolTipText = "Odebere zákazníka z objednávky a vymaže jeho adresu a kontaktní údaje.   Alt+Z+A"
        '
        'tsbCreateCustomer
        '
        Me.tsbCreateCustomer.Image = My.Resources.Resources.address_book_plus_16
        Me.tsbCreateCustomer.Name = "tsbCreateCustomer"
        Me.tsbCreateCustomer.Size = New System.Drawing.Size(170, 22)
        Me.tsbCreateCustomer.Text = "Vložit do adresáře"
        '
        'CustomerShowButton
        '
        Me.CustomerShowButton.Image = My.Resources.Resources.customer_16
        Me.CustomerShowButton.Name = "CustomerShowButton"
        Me.CustomerShowButton.Size = New System.Drawing.Size(170, 22)
        Me.CustomerShowButton.Text = "Z&obrazit zákazníka"
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(167, 6)
        '
        'tsbCopyAddress
        '
        Me.tsbCopyAddress.Image = My.Resources.Resources.copy_address_16
        Me.tsbCopyAddress.Name = "tsbCopyAddress"
        Me.tsbCopyAddress.Size = New System.Drawing.Size(170, 22)
        Me.tsbCopyAddress.Text = "&Kopírovat adresu"
        Me.tsbCopyAddress.ToolTipText = "Zkopíruje položky fakturační adresy do doručovací nebo naopak dle aktuálně zobraz" & _
            "ené záložky adresa.    Alt+Z+K"
        '
        'tsbChangeAddress
        '
        Me.tsbChangeAddress.Image = My.Resources.Resources.address_book_pencil_16
        Me.tsbChangeAddress.Name = "tsbChangeAddress"
        Me.tsbChangeAddress.Size = New System.Drawing.Size(170, 22)
        Me.tsbChangeAddress.Text = "&Upravit adresu"
        Me.tsbChangeAddress.ToolTipText = "Uvolní kolonky pro změnu fakturační a doručovací adresy. Vazba objednávky na zákaz" & _
            "níka v adresáži zůstane zachována. (Alt+Z+U)"
        '
        'EmailButton
        '
        Me.EmailButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EmailCreateButton, Me.ToolStripSeparator4, Me.EmailDisplayButton})
        Me.EmailButton.Image = My.Resources.Resources.mail_16x16
        Me.EmailButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EmailButton.Name = "EmailButton"
        Me.EmailButton.Size = New System.Drawing.Size(65, 22)
        Me.EmailButton.Text = "&Email"
        Me.EmailButton.ToolTipText = "Emailové zprávy. Alt+E" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'EmailCreateButton
        '
        Me.EmailCreateButton.Name = "EmailCreateButton"
        Me.EmailCreateButton.Size = New System.Drawing.Size(205, 22)
        Me.EmailCreateButton.Text = "Odeslat &email"
        Me.EmailCreateButton.ToolTipText = "Odeslat emailovou zprávu. Alt+E+E"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(202, 6)
        '
        'EmailDisplayButton
        '
        Me.EmailDisplayButton.Name = "EmailDisplayButton"
        Me.EmailDisplayButton.Size = New System.Drawing.Size(205, 22)
        Me.EmailDisplayButton.Text = "Z&obrazit odeslané emaily"
        Me.EmailDisplayButton.ToolTipText = "Zobrazit odeslané emailové zprávy. Alt+E+O"
        '
        'InvoiceButton
        '
        Me.InvoiceButton.Image = My.Resources.Resources.invoice
        Me.InvoiceButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.InvoiceButton.Name = "InvoiceButton"
        Me.InvoiceButton.Size = New System.Drawing.Size(66, 22)
        Me.InvoiceButton.Text = "Faktu&ry"
        '
        'PaymentButton
        '
        Me.PaymentButton.Image = My.Resources.Resources.money_16x16
        Me.PaymentButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PaymentButton.Name = "PaymentButton"
        Me.PaymentButton.Size = New System.Drawing.Size(60, 20)
        Me.PaymentButton.Text = "&Platby"
        Me.PaymentButton.ToolTipText = "Zobrazí platby evidované k této objednávce. (Alt+P)"
        '
        'ParcelButton
        '
        Me.ParcelButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddParcelButton, Me.AddBarcodeButton, Me.ToolStripSeparator3, Me.ShowParcelButton})
        Me.ParcelButton.Image = My.Resources.Resources.box
        Me.ParcelButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ParcelButton.Name = "ParcelButton"
        Me.ParcelButton.Size = New System.Drawing.Size(72, 20)
        Me.ParcelButton.Text = "Zásil&ky"
        Me.ParcelButton.ToolTipText = "Zobrazí možné akce se zásilkami spojenými s touto objednávkou. (Alt+K)"
        '
        'AddParcelButton
        '
        Me.AddParcelButton.Image = My.Resources.Resources.box_plus_16
        Me.AddParcelButton.Name = "AddParcelButton"
        Me.AddParcelButton.Size = New System.Drawing.Size(166, 22)
        Me.AddParcelButton.Text = "&Přidat zásilku"
        Me.AddParcelButton.ToolTipText = "Zobrazí okno pro přidání nové zásilky k této objednávce. (Alt+K+P)"
        '
        'AddBarcodeButton
        '
        Me.AddBarcodeButton.Image = My.Resources.Resources.barcode_plus_16
        Me.AddBarcodeButton.Name = "AddBarcodeButton"
        Me.AddBarcodeButton.Size = New System.Drawing.Size(166, 22)
        Me.AddBarcodeButton.Text = "Přidat čá&rový kód"
        Me.AddBarcodeButton.ToolTipText = " Zobrazí formulář pro zadání čárového kódu k evidovaným zásilkám. (Alt+K+R)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(163, 6)
        '
        'ShowParcelButton
        '
        Me.ShowParcelButton.Image = My.Resources.Resources.box_arrow
        Me.ShowParcelButton.Name = "ShowParcelButton"
        Me.ShowParcelButton.Size = New System.Drawing.Size(166, 22)
        Me.ShowParcelButton.Text = "Z&obrazit zásilky"
        Me.ShowParcelButton.ToolTipText = "Zobrazí všechny zásilky spjaté s touto objednávkou. (Alt+K+O)"
        '
        'tsbHistory
        '
        Me.tsbHistory.Image = My.Resources.Resources.history_16
        Me.tsbHistory.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHistory.Name = "tsbHistory"
        Me.tsbHistory.Size = New System.Drawing.Size(68, 20)
        Me.tsbHistory.Text = "&Historie"
        Me.tsbHistory.ToolTipText = "Zobrazí historii objednávky.    Alt+H"
        '
        'StatusComboBox
        '
        Me.StatusComboBox.DisplayMember = "Value"
        Me.StatusComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StatusComboBox.FormattingEnabled = True
        Me.StatusComboBox.Location = New System.Drawing.Point(83, 41)
        Me.StatusComboBox.Name = "StatusComboBox"
        Me.StatusComboBox.Size = New System.Drawing.Size(121, 21)
        Me.StatusComboBox.TabIndex = 1
        Me.StatusComboBox.ValueMember = "Id"
        '
        'txtVariab
        '
        Me.txtVariab.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Variab", True))
        Me.txtVariab.Location = New System.Drawing.Point(83, 134)
        Me.txtVariab.MaxLength = 20
        Me.txtVariab.Name = "txtVariab"
        Me.txtVariab.Size = New System.Drawing.Size(121, 20)
        Me.txtVariab.TabIndex = 6
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(21, 199)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(63, 13)
        Me.Label22.TabIndex = 110
        Me.Label22.Text = "Poznámka :"
        '
        'txtNote
        '
        Me.txtNote.AcceptsReturn = True
        Me.txtNote.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Note", True))
        Me.txtNote.Location = New System.Drawing.Point(24, 213)
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNote.Size = New System.Drawing.Size(238, 89)
        Me.txtNote.TabIndex = 15
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(23, 179)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(56, 13)
        Me.Label20.TabIndex = 106
        Me.Label20.Text = "Vytvořeno"
        '
        'dtpCreateDate
        '
        Me.dtpCreateDate.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource, "DateCreated", True))
        Me.dtpCreateDate.Location = New System.Drawing.Point(83, 176)
        Me.dtpCreateDate.Name = "dtpCreateDate"
        Me.dtpCreateDate.Size = New System.Drawing.Size(137, 20)
        Me.dtpCreateDate.TabIndex = 14
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(50, 44)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(29, 13)
        Me.Label19.TabIndex = 104
        Me.Label19.Text = "Stav"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(31, 92)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(48, 13)
        Me.Label18.TabIndex = 103
        Me.Label18.Text = "Doprava"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(42, 68)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(37, 13)
        Me.Label15.TabIndex = 102
        Me.Label15.Text = "Platba"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(286, 267)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(25, 13)
        Me.Label17.TabIndex = 99
        Me.Label17.Text = "DIČ"
        '
        'txtDic
        '
        Me.txtDic.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Dic", True))
        Me.txtDic.Location = New System.Drawing.Point(317, 264)
        Me.txtDic.MaxLength = 20
        Me.txtDic.Name = "txtDic"
        Me.txtDic.Size = New System.Drawing.Size(174, 20)
        Me.txtDic.TabIndex = 98
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(286, 247)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(25, 13)
        Me.Label16.TabIndex = 97
        Me.Label16.Text = "IČO"
        '
        'txtIco
        '
        Me.txtIco.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Ico", True))
        Me.txtIco.Location = New System.Drawing.Point(317, 244)
        Me.txtIco.MaxLength = 11
        Me.txtIco.Name = "txtIco"
        Me.txtIco.Size = New System.Drawing.Size(174, 20)
        Me.txtIco.TabIndex = 96
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(268, 221)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 13)
        Me.Label14.TabIndex = 95
        Me.Label14.Text = "Telefon"
        '
        'txtPhone
        '
        Me.txtPhone.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Phone", True))
        Me.txtPhone.Location = New System.Drawing.Point(317, 218)
        Me.txtPhone.MaxLength = 20
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(174, 20)
        Me.txtPhone.TabIndex = 94
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(276, 201)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 13)
        Me.Label13.TabIndex = 93
        Me.Label13.Text = "E-mail"
        '
        'txtEmail
        '
        Me.txtEmail.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Email", True))
        Me.txtEmail.Location = New System.Drawing.Point(317, 198)
        Me.txtEmail.MaxLength = 100
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(174, 20)
        Me.txtEmail.TabIndex = 92
        '
        'tcAddress
        '
        Me.tcAddress.Controls.Add(Me.tpInvAddress)
        Me.tcAddress.Controls.Add(Me.tpPostAddress)
        Me.tcAddress.Location = New System.Drawing.Point(233, 35)
        Me.tcAddress.Name = "tcAddress"
        Me.tcAddress.SelectedIndex = 0
        Me.tcAddress.Size = New System.Drawing.Size(265, 160)
        Me.tcAddress.TabIndex = 91
        Me.tcAddress.Tag = ""
        '
        'tpInvAddress
        '
        Me.tpInvAddress.Controls.Add(Me.InvAddressPanel)
        Me.tpInvAddress.Location = New System.Drawing.Point(4, 22)
        Me.tpInvAddress.Name = "tpInvAddress"
        Me.tpInvAddress.Padding = New System.Windows.Forms.Padding(3)
        Me.tpInvAddress.Size = New System.Drawing.Size(257, 134)
        Me.tpInvAddress.TabIndex = 0
        Me.tpInvAddress.Text = "Fakturační adresa"
        Me.tpInvAddress.ToolTipText = "Alt+F"
        Me.tpInvAddress.UseVisualStyleBackColor = True
        '
        'InvAddressPanel
        '
        Me.InvAddressPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InvAddressPanel.Location = New System.Drawing.Point(3, 4)
        Me.InvAddressPanel.MaximumSize = New System.Drawing.Size(400, 127)
        Me.InvAddressPanel.MinimumSize = New System.Drawing.Size(200, 127)
        Me.InvAddressPanel.Name = "InvAddressPanel"
        Me.InvAddressPanel.Size = New System.Drawing.Size(251, 127)
        Me.InvAddressPanel.TabIndex = 0
        '
        'tpPostAddress
        '
        Me.tpPostAddress.Controls.Add(Me.PostAddressPanel)
        Me.tpPostAddress.Location = New System.Drawing.Point(4, 22)
        Me.tpPostAddress.Name = "tpPostAddress"
        Me.tpPostAddress.Padding = New System.Windows.Forms.Padding(3)
        Me.tpPostAddress.Size = New System.Drawing.Size(257, 134)
        Me.tpPostAddress.TabIndex = 1
        Me.tpPostAddress.Text = "Doručovací adresa"
        Me.tpPostAddress.ToolTipText = "Alt+D"
        Me.tpPostAddress.UseVisualStyleBackColor = True
        '
        'PostAddressPanel
        '
        Me.PostAddressPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PostAddressPanel.Location = New System.Drawing.Point(3, 4)
        Me.PostAddressPanel.MaximumSize = New System.Drawing.Size(400, 127)
        Me.PostAddressPanel.MinimumSize = New System.Drawing.Size(200, 127)
        Me.PostAddressPanel.Name = "PostAddressPanel"
        Me.PostAddressPanel.Size = New System.Drawing.Size(251, 127)
        Me.PostAddressPanel.TabIndex = 0
        '
        'tsOutgoing
        '
        Me.tsOutgoing.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAdd, Me.tsbEdit, Me.tsbRemove, Me.lblPrice, Me.lblPriceHeader, Me.tsbMoveSeparator, Me.tsbUp, Me.tsbDown, Me.ToolStripSeparator6, Me.IntegrationAukroItemButton})
        Me.tsOutgoing.Location = New System.Drawing.Point(0, 0)
        Me.tsOutgoing.Name = "tsOutgoing"
        Me.tsOutgoing.Size = New System.Drawing.Size(510, 25)
        Me.tsOutgoing.TabIndex = 120
        '
        'tsbAdd
        '
        Me.tsbAdd.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddBlankButton, Me.AddAssemblyButton, Me.AddProductButton, Me.ToolStripSeparator5, Me.AddPostageButton, Me.AddDiscountButton, Me.ToolStripSeparator2, Me.AddBuyButton, Me.tsbAddExcel})
        Me.tsbAdd.Image = My.Resources.Resources.add_16x16
        Me.tsbAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAdd.Name = "tsbAdd"
        Me.tsbAdd.Size = New System.Drawing.Size(67, 22)
        Me.tsbAdd.Text = "&Přidat"
        '
        'AddBlankButton
        '
        Me.AddBlankButton.Name = "AddBlankButton"
        Me.AddBlankButton.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.AddBlankButton.Size = New System.Drawing.Size(209, 22)
        Me.AddBlankButton.Text = "&Položku"
        '
        'AddAssemblyButton
        '
        Me.AddAssemblyButton.Name = "AddAssemblyButton"
        Me.AddAssemblyButton.Size = New System.Drawing.Size(209, 22)
        Me.AddAssemblyButton.Text = "&Výrobek"
        '
        'AddProductButton
        '
        Me.AddProductButton.Name = "AddProductButton"
        Me.AddProductButton.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.AddProductButton.Size = New System.Drawing.Size(209, 22)
        Me.AddProductButton.Text = "&Zboží"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(206, 6)
        '
        'AddPostageButton
        '
        Me.AddPostageButton.Name = "AddPostageButton"
        Me.AddPostageButton.Size = New System.Drawing.Size(209, 22)
        Me.AddPostageButton.Text = "P&oštovné"
        '
        'AddDiscountButton
        '
        Me.AddDiscountButton.Name = "AddDiscountButton"
        Me.AddDiscountButton.Size = New System.Drawing.Size(209, 22)
        Me.AddDiscountButton.Text = "&Slevu"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(206, 6)
        '
        'AddBuyButton
        '
        Me.AddBuyButton.Name = "AddBuyButton"
        Me.AddBuyButton.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.AddBuyButton.Size = New System.Drawing.Size(209, 22)
        Me.AddBuyButton.Text = "Položky z &nákupu"
        '
        'tsbAddExcel
        '
        Me.tsbAddExcel.Name = "tsbAddExcel"
        Me.tsbAddExcel.Size = New System.Drawing.Size(209, 22)
        Me.tsbAddExcel.Text = "Položky ze souboru &XLS"
        '
        'tsbEdit
        '
        Me.tsbEdit.Image = My.Resources.Resources.edit_16x16
        Me.tsbEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEdit.Name = "tsbEdit"
        Me.tsbEdit.Size = New System.Drawing.Size(66, 22)
        Me.tsbEdit.Text = "&Opravit"
        '
        'tsbRemove
        '
        Me.tsbRemove.Image = My.Resources.Resources.remove_16x16
        Me.tsbRemove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRemove.Name = "tsbRemove"
        Me.tsbRemove.Size = New System.Drawing.Size(65, 22)
        Me.tsbRemove.Text = "&Smazat"
        '
        'lblPrice
        '
        Me.lblPrice.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblPrice.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblPrice.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.lblPrice.Name = "lblPrice"
        Me.lblPrice.Size = New System.Drawing.Size(48, 22)
        Me.lblPrice.Text = "lblPrice"
        '
        'lblPriceHeader
        '
        Me.lblPriceHeader.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblPriceHeader.Name = "lblPriceHeader"
        Me.lblPriceHeader.Size = New System.Drawing.Size(77, 22)
        Me.lblPriceHeader.Text = "Celková cena"
        '
        'tsbMoveSeparator
        '
        Me.tsbMoveSeparator.Name = "tsbMoveSeparator"
        Me.tsbMoveSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'tsbUp
        '
        Me.tsbUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbUp.Image = My.Resources.Resources.up_16x16
        Me.tsbUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUp.Name = "tsbUp"
        Me.tsbUp.Size = New System.Drawing.Size(23, 22)
        Me.tsbUp.Text = "tsbUp"
        Me.tsbUp.ToolTipText = "Posunout výše"
        '
        'tsbDown
        '
        Me.tsbDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDown.Image = My.Resources.Resources.down_16x16
        Me.tsbDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDown.Name = "tsbDown"
        Me.tsbDown.Size = New System.Drawing.Size(23, 22)
        Me.tsbDown.Text = "tsbDown"
        Me.tsbDown.ToolTipText = "Posunout níže"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'IntegrationAukroItemButton
        '
        Me.IntegrationAukroItemButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.IntegrationAukroItemButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IntegrationAukroItemPaymentButton})
        Me.IntegrationAukroItemButton.Image = My.Resources.Resources.aukro_16
        Me.IntegrationAukroItemButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.IntegrationAukroItemButton.Name = "IntegrationAukroItemButton"
        Me.IntegrationAukroItemButton.Size = New System.Drawing.Size(29, 22)
        Me.IntegrationAukroItemButton.Text = "ToolStripDropDownButton1"
        '
        'IntegrationAukroItemPaymentButton
        '
        Me.IntegrationAukroItemPaymentButton.Name = "IntegrationAukroItemPaymentButton"
        Me.IntegrationAukroItemPaymentButton.Size = New System.Drawing.Size(180, 22)
        Me.IntegrationAukroItemPaymentButton.Text = "Karta platby"
        '
        'ItemBGV
        '
        Me.ItemBGV.AllowUserToAddRows = False
        Me.ItemBGV.AllowUserToDeleteRows = False
        Me.ItemBGV.AllowUserToOrderColumns = True
        Me.ItemBGV.AllowUserToResizeRows = False
        Me.ItemBGV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ItemBGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemBGV.Location = New System.Drawing.Point(0, 25)
        Me.ItemBGV.Margin = New System.Windows.Forms.Padding(0)
        Me.ItemBGV.Name = "ItemBGV"
        Me.ItemBGV.ReadOnly = True
        Me.ItemBGV.RowHeadersWidth = 30
        Me.ItemBGV.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ItemBGV.RowTemplate.Height = 18
        Me.ItemBGV.RowTemplate.ReadOnly = True
        Me.ItemBGV.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemBGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ItemBGV.Size = New System.Drawing.Size(510, 175)
        Me.ItemBGV.TabIndex = 0
        Me.ItemBGV.UseSort = True
        Me.ItemBGV.ViewName = "sell_item"
        Me.ItemBGV.ViewProvider = Nothing
        '
        'SellForm
        '
        Me.ClientSize = New System.Drawing.Size(510, 512)
        Me.Controls.Add(Me.SplitContainer1)
        Me.DataSource = GetType(Ralvaro.Model.SellBase)
        Me.MinimumSize = New System.Drawing.Size(526, 550)
        Me.Name = "SellForm"
        Me.Text = "Karta objednávky"
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.tcAddress.ResumeLayout(False)
        Me.tpInvAddress.ResumeLayout(False)
        Me.tpPostAddress.ResumeLayout(False)
        Me.tsOutgoing.ResumeLayout(False)
        Me.tsOutgoing.PerformLayout()
        CType(Me.ItemBGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents txtVariab As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents dtpCreateDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtDic As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtIco As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents tcAddress As System.Windows.Forms.TabControl
    Friend WithEvents tpInvAddress As System.Windows.Forms.TabPage
    Friend WithEvents tpPostAddress As System.Windows.Forms.TabPage
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbHistory As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtBank As System.Windows.Forms.TextBox
    Friend WithEvents txtAccount As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cmdBankChoose As System.Windows.Forms.Button
    Friend WithEvents lblPaid As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents PaymentTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DeliveryTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtIdentifier As System.Windows.Forms.TextBox
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsbCustomer As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsbSelectCustomer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbChangeAddress As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbCopyAddress As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsOutgoing As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAdd As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents AddBlankButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddProductButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRemove As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblPrice As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblPriceHeader As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ItemBGV As BasicGridView
    Friend WithEvents tsbMoveSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRemoveCustomer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddBuyButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbCreateCustomer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripTextBox1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PaymentButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ParcelButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents AddParcelButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddBarcodeButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowParcelButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbAddExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InvAddressPanel As Ralvaro.App.Desktop.Controls.AddressPanel
    Friend WithEvents PostAddressPanel As Ralvaro.App.Desktop.Controls.AddressPanel
    Friend WithEvents AddAssemblyButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents InvoiceButton As System.Windows.Forms.ToolStripButton
    Private WithEvents CustomerScorePanel As System.Windows.Forms.Panel
    Friend WithEvents CustomerShowButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents StatusDropDownButton As System.Windows.Forms.ToolStripDropDownButton
    Private WithEvents StatusLabel As System.Windows.Forms.Label
    Private WithEvents EmailButton As System.Windows.Forms.ToolStripDropDownButton
    Private WithEvents EmailCreateButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents EmailDisplayButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AddDiscountButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddPostageButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents IntegrationAukroItemButton As System.Windows.Forms.ToolStripDropDownButton
    Private WithEvents IntegrationAukroItemPaymentButton As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
