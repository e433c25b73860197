Namespace Forms.Servis
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomerForm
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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.cbSolution = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.tcAddress = New System.Windows.Forms.TabControl()
        Me.tpInvAddress = New System.Windows.Forms.TabPage()
        Me.InvAddressPanel = New Ralvaro.App.Desktop.Controls.AddressPanel()
        Me.tpPostAddress = New System.Windows.Forms.TabPage()
        Me.PostAddressPanel = New Ralvaro.App.Desktop.Controls.AddressPanel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtIdentifier = New System.Windows.Forms.TextBox()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsbPrintItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbCustomer = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsbSelectCustomer = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbRemoveCustomer = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbChangeAddress = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbCopyAddress = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbproduct = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsbSelectItemIn = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbSelectItemInOrder = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbRemoveItemIn = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSelectItemOut = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbFillItemOut = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbRemoveItemOut = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbEmail = New System.Windows.Forms.ToolStripButton()
        Me.tsbHistory = New System.Windows.Forms.ToolStripButton()
        Me.cbState = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpIncomingItem = New System.Windows.Forms.TabPage()
        Me.splitIncoming = New System.Windows.Forms.SplitContainer()
        Me.SerialInPanel = New Ralvaro.App.Desktop.Controls.SerialPanel()
        Me.tpOutgoingItem = New System.Windows.Forms.TabPage()
        Me.splitOutgoing = New System.Windows.Forms.SplitContainer()
        Me.SerialOutPanel = New Ralvaro.App.Desktop.Controls.SerialPanel()
        Me.pnlIncoming = New System.Windows.Forms.Panel()
        Me.txtIncomingPrice = New Ralvaro.App.Desktop.Controls.DecimalTextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtIncomingCustomerRequest = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.dtpIncomingDateBuy = New System.Windows.Forms.DateTimePicker()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtIncomingDefect = New System.Windows.Forms.TextBox()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.dtpIncomingDate = New System.Windows.Forms.DateTimePicker()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblQuantity = New System.Windows.Forms.Label()
        Me.txtIncomingQuantity = New System.Windows.Forms.MaskedTextBox()
        Me.txtIncomingTitle = New System.Windows.Forms.TextBox()
        Me.pnlIncomingSerial = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtIncomingQuantityTotal = New System.Windows.Forms.MaskedTextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtIncomingQuantityWithSerial = New System.Windows.Forms.MaskedTextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtIncomingQuantityWithoutSerial = New System.Windows.Forms.MaskedTextBox()
        Me.txtIncomingPriceSerial = New Ralvaro.App.Desktop.Controls.DecimalTextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtIncomingCustomerRequestSerial = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.dtpIncomingDateBuySerial = New System.Windows.Forms.DateTimePicker()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtIncomingDefectSerial = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.dtpIncomingDateSerial = New System.Windows.Forms.DateTimePicker()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtIncomingTitleSerial = New System.Windows.Forms.TextBox()
        Me.pnlOutgoing = New System.Windows.Forms.Panel()
        Me.txtOutgoingPrice = New Ralvaro.App.Desktop.Controls.DecimalTextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.dtpOutgoingDate = New System.Windows.Forms.DateTimePicker()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtOutgoingQuantity = New System.Windows.Forms.MaskedTextBox()
        Me.txtOutgoingTitle = New System.Windows.Forms.TextBox()
        Me.pnlOutgoingSerial = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtOutgoingQuantityTotal = New System.Windows.Forms.MaskedTextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtOutgoingQuantityWithSerial = New System.Windows.Forms.MaskedTextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtOutgoingQuantityWithoutSerial = New System.Windows.Forms.MaskedTextBox()
        Me.txtOutgoingPriceSerial = New Ralvaro.App.Desktop.Controls.DecimalTextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.dtpOutgoingDateSerial = New System.Windows.Forms.DateTimePicker()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtOutgoingTitleSerial = New System.Windows.Forms.TextBox()
        Me.ParcelButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.AddParcelButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddBarcodeButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowPackageButton = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.tcAddress.SuspendLayout()
        Me.tpInvAddress.SuspendLayout()
        Me.tpPostAddress.SuspendLayout()
        Me.tsMain.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpIncomingItem.SuspendLayout()
        CType(Me.splitIncoming, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitIncoming.Panel2.SuspendLayout()
        Me.splitIncoming.SuspendLayout()
        Me.tpOutgoingItem.SuspendLayout()
        CType(Me.splitOutgoing, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitOutgoing.Panel2.SuspendLayout()
        Me.splitOutgoing.SuspendLayout()
        Me.pnlIncoming.SuspendLayout()
        Me.pnlIncomingSerial.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnlOutgoing.SuspendLayout()
        Me.pnlOutgoingSerial.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'BindingSource
        '
        Me.BindingSource.DataSource = GetType(Ralvaro.Model.ServisCustomerBase)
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.cbSolution)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label14)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtPhone)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label13)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtEmail)
        Me.SplitContainer1.Panel1.Controls.Add(Me.tcAddress)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label28)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtIdentifier)
        Me.SplitContainer1.Panel1.Controls.Add(Me.tsMain)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cbState)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label23)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label22)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtNote)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label19)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Size = New System.Drawing.Size(487, 512)
        Me.SplitContainer1.SplitterDistance = 240
        Me.SplitContainer1.TabIndex = 93
        '
        'cbSolution
        '
        Me.cbSolution.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Solution", True))
        Me.cbSolution.FormattingEnabled = True
        Me.cbSolution.Items.AddRange(New Object() {"Výměna", "Oprava", "Dobropis", "Neuznána"})
        Me.cbSolution.Location = New System.Drawing.Point(83, 61)
        Me.cbSolution.Name = "cbSolution"
        Me.cbSolution.Size = New System.Drawing.Size(115, 21)
        Me.cbSolution.TabIndex = 2
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(242, 213)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 13)
        Me.Label14.TabIndex = 131
        Me.Label14.Text = "Telefon"
        '
        'txtPhone
        '
        Me.txtPhone.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Phone", True))
        Me.txtPhone.Location = New System.Drawing.Point(291, 210)
        Me.txtPhone.MaxLength = 20
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(174, 20)
        Me.txtPhone.TabIndex = 130
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(250, 193)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 13)
        Me.Label13.TabIndex = 129
        Me.Label13.Text = "E-mail"
        '
        'txtEmail
        '
        Me.txtEmail.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Email", True))
        Me.txtEmail.Location = New System.Drawing.Point(291, 190)
        Me.txtEmail.MaxLength = 100
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(174, 20)
        Me.txtEmail.TabIndex = 128
        '
        'tcAddress
        '
        Me.tcAddress.Controls.Add(Me.tpInvAddress)
        Me.tcAddress.Controls.Add(Me.tpPostAddress)
        Me.tcAddress.Location = New System.Drawing.Point(210, 28)
        Me.tcAddress.Name = "tcAddress"
        Me.tcAddress.SelectedIndex = 0
        Me.tcAddress.Size = New System.Drawing.Size(265, 160)
        Me.tcAddress.TabIndex = 127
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
        Me.PostAddressPanel.Location = New System.Drawing.Point(3, 4)
        Me.PostAddressPanel.MaximumSize = New System.Drawing.Size(400, 127)
        Me.PostAddressPanel.MinimumSize = New System.Drawing.Size(200, 127)
        Me.PostAddressPanel.Name = "PostAddressPanel"
        Me.PostAddressPanel.Size = New System.Drawing.Size(251, 127)
        Me.PostAddressPanel.TabIndex = 1
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(15, 85)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(62, 13)
        Me.Label28.TabIndex = 126
        Me.Label28.Text = "Identifikace"
        '
        'txtIdentifier
        '
        Me.txtIdentifier.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Identifier", True))
        Me.txtIdentifier.Location = New System.Drawing.Point(83, 82)
        Me.txtIdentifier.MaxLength = 50
        Me.txtIdentifier.Name = "txtIdentifier"
        Me.txtIdentifier.Size = New System.Drawing.Size(115, 20)
        Me.txtIdentifier.TabIndex = 3
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel, Me.ToolStripSeparator1, Me.tsbPrint, Me.tsbCustomer, Me.tsbproduct, Me.ParcelButton, Me.tsbEmail, Me.tsbHistory})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(487, 25)
        Me.tsMain.TabIndex = 114
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbOK
        '
        Me.tsbOK.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.ok_16
        Me.tsbOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOK.Name = "tsbOK"
        Me.tsbOK.Size = New System.Drawing.Size(43, 22)
        Me.tsbOK.Text = "OK"
        '
        'tsbCancel
        '
        Me.tsbCancel.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.cancel_16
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
        'tsbPrint
        '
        Me.tsbPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbPrintItem})
        Me.tsbPrint.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.print_16x16
        Me.tsbPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(57, 22)
        Me.tsbPrint.Text = "&Tisk"
        Me.tsbPrint.ToolTipText = "Zobrazí možnosti tisku aktuální objednávky.    Alt+T"
        '
        'tsbPrintItem
        '
        Me.tsbPrintItem.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.form_plus_16
        Me.tsbPrintItem.Name = "tsbPrintItem"
        Me.tsbPrintItem.Size = New System.Drawing.Size(203, 22)
        Me.tsbPrintItem.Text = "Zařadit do &tiskové fronty"
        Me.tsbPrintItem.ToolTipText = "Otevře formulář pro zařazení položky do tiskové fronty. Formulář bude předvyplněn" & _
    " doručovací adresou.   Alt+T+T"
        '
        'tsbCustomer
        '
        Me.tsbCustomer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSelectCustomer, Me.tsbRemoveCustomer, Me.tsbChangeAddress, Me.tsbCopyAddress})
        Me.tsbCustomer.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.customer_16
        Me.tsbCustomer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCustomer.Name = "tsbCustomer"
        Me.tsbCustomer.Size = New System.Drawing.Size(82, 22)
        Me.tsbCustomer.Text = "&Zákazník"
        Me.tsbCustomer.ToolTipText = "Zobrazí možné akce s adresou a kontaktními údaji zákazníka.    Alt+Z"
        '
        'tsbSelectCustomer
        '
        Me.tsbSelectCustomer.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.address_book_open_16
        Me.tsbSelectCustomer.Name = "tsbSelectCustomer"
        Me.tsbSelectCustomer.Size = New System.Drawing.Size(170, 22)
        Me.tsbSelectCustomer.Text = "Vybrat z &adresáře"
        '
        'tsbRemoveCustomer
        '
        Me.tsbRemoveCustomer.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.customer_minus_16
        Me.tsbRemoveCustomer.Name = "tsbRemoveCustomer"
        Me.tsbRemoveCustomer.Size = New System.Drawing.Size(170, 22)
        Me.tsbRemoveCustomer.Text = "Odebr&at zákazníka"
        '
        'tsbChangeAddress
        '
        Me.tsbChangeAddress.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.address_book_pencil_16
        Me.tsbChangeAddress.Name = "tsbChangeAddress"
        Me.tsbChangeAddress.Size = New System.Drawing.Size(170, 22)
        Me.tsbChangeAddress.Text = "&Upravit adresu"
        '
        'tsbCopyAddress
        '
        Me.tsbCopyAddress.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.copy_address_16
        Me.tsbCopyAddress.Name = "tsbCopyAddress"
        Me.tsbCopyAddress.Size = New System.Drawing.Size(170, 22)
        Me.tsbCopyAddress.Text = "&Kopírovat adresu"
        '
        'tsbproduct
        '
        Me.tsbproduct.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSelectItemIn, Me.tsbSelectItemInOrder, Me.tsbRemoveItemIn, Me.ToolStripSeparator3, Me.tsbSelectItemOut, Me.tsbFillItemOut, Me.tsbRemoveItemOut})
        Me.tsbproduct.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.package_16
        Me.tsbproduct.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbproduct.Name = "tsbproduct"
        Me.tsbproduct.Size = New System.Drawing.Size(65, 22)
        Me.tsbproduct.Text = "Z&boží"
        '
        'tsbSelectItemIn
        '
        Me.tsbSelectItemIn.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.box_plus_16
        Me.tsbSelectItemIn.Name = "tsbSelectItemIn"
        Me.tsbSelectItemIn.Size = New System.Drawing.Size(239, 22)
        Me.tsbSelectItemIn.Text = "&Přijmout ze seznamu předmětů"
        '
        'tsbSelectItemInOrder
        '
        Me.tsbSelectItemInOrder.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.order_16
        Me.tsbSelectItemInOrder.Name = "tsbSelectItemInOrder"
        Me.tsbSelectItemInOrder.Size = New System.Drawing.Size(239, 22)
        Me.tsbSelectItemInOrder.Text = "Přijmout z &objednávky"
        '
        'tsbRemoveItemIn
        '
        Me.tsbRemoveItemIn.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.box_minus_16
        Me.tsbRemoveItemIn.Name = "tsbRemoveItemIn"
        Me.tsbRemoveItemIn.Size = New System.Drawing.Size(239, 22)
        Me.tsbRemoveItemIn.Text = "Odebrat &přijaté zboží"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(236, 6)
        '
        'tsbSelectItemOut
        '
        Me.tsbSelectItemOut.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.box_plus_16
        Me.tsbSelectItemOut.Name = "tsbSelectItemOut"
        Me.tsbSelectItemOut.Size = New System.Drawing.Size(239, 22)
        Me.tsbSelectItemOut.Text = "&Vydat ze seznamu zboží"
        '
        'tsbFillItemOut
        '
        Me.tsbFillItemOut.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.up_16x16
        Me.tsbFillItemOut.Name = "tsbFillItemOut"
        Me.tsbFillItemOut.Size = New System.Drawing.Size(239, 22)
        Me.tsbFillItemOut.Text = "Vydat &dříve přijaté zboží"
        '
        'tsbRemoveItemOut
        '
        Me.tsbRemoveItemOut.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.box_minus_16
        Me.tsbRemoveItemOut.Name = "tsbRemoveItemOut"
        Me.tsbRemoveItemOut.Size = New System.Drawing.Size(239, 22)
        Me.tsbRemoveItemOut.Text = "Odebrat &vydané zboží"
        '
        'tsbEmail
        '
        Me.tsbEmail.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.mail_16x16
        Me.tsbEmail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEmail.Name = "tsbEmail"
        Me.tsbEmail.Size = New System.Drawing.Size(56, 22)
        Me.tsbEmail.Text = "&Email"
        Me.tsbEmail.ToolTipText = "Odešle email na adresu uvedenou v objednávce, dle vybrané šablony.    Alt+E"
        '
        'tsbHistory
        '
        Me.tsbHistory.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.history_16
        Me.tsbHistory.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHistory.Name = "tsbHistory"
        Me.tsbHistory.Size = New System.Drawing.Size(68, 22)
        Me.tsbHistory.Text = "&Historie"
        '
        'cbState
        '
        Me.cbState.DisplayMember = "Value"
        Me.cbState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbState.FormattingEnabled = True
        Me.cbState.Location = New System.Drawing.Point(83, 36)
        Me.cbState.Name = "cbState"
        Me.cbState.Size = New System.Drawing.Size(115, 21)
        Me.cbState.TabIndex = 1
        Me.cbState.ValueMember = "Id"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(35, 64)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(42, 13)
        Me.Label23.TabIndex = 112
        Me.Label23.Text = "Řešení"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(12, 103)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(57, 13)
        Me.Label22.TabIndex = 110
        Me.Label22.Text = "Poznámka"
        '
        'txtNote
        '
        Me.txtNote.AcceptsReturn = True
        Me.txtNote.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Note", True))
        Me.txtNote.Location = New System.Drawing.Point(12, 119)
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(186, 111)
        Me.txtNote.TabIndex = 5
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(48, 39)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(29, 13)
        Me.Label19.TabIndex = 104
        Me.Label19.Text = "Stav"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpIncomingItem)
        Me.TabControl1.Controls.Add(Me.tpOutgoingItem)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(487, 268)
        Me.TabControl1.TabIndex = 0
        '
        'tpIncomingItem
        '
        Me.tpIncomingItem.Controls.Add(Me.splitIncoming)
        Me.tpIncomingItem.Location = New System.Drawing.Point(4, 22)
        Me.tpIncomingItem.Name = "tpIncomingItem"
        Me.tpIncomingItem.Padding = New System.Windows.Forms.Padding(3)
        Me.tpIncomingItem.Size = New System.Drawing.Size(479, 242)
        Me.tpIncomingItem.TabIndex = 0
        Me.tpIncomingItem.Text = "Přijaté zboží"
        Me.tpIncomingItem.UseVisualStyleBackColor = True
        '
        'splitIncoming
        '
        Me.splitIncoming.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitIncoming.Location = New System.Drawing.Point(3, 3)
        Me.splitIncoming.Name = "splitIncoming"
        Me.splitIncoming.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.splitIncoming.Panel1MinSize = 105
        '
        'splitIncoming.Panel2
        '
        Me.splitIncoming.Panel2.Controls.Add(Me.SerialInPanel)
        Me.splitIncoming.Panel2MinSize = 50
        Me.splitIncoming.Size = New System.Drawing.Size(473, 236)
        Me.splitIncoming.SplitterDistance = 165
        Me.splitIncoming.TabIndex = 0
        '
        'SerialInPanel
        '
        Me.SerialInPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SerialInPanel.Location = New System.Drawing.Point(0, 3)
        Me.SerialInPanel.Name = "SerialInPanel"
        Me.SerialInPanel.Size = New System.Drawing.Size(473, 64)
        Me.SerialInPanel.TabIndex = 0
        '
        'tpOutgoingItem
        '
        Me.tpOutgoingItem.Controls.Add(Me.splitOutgoing)
        Me.tpOutgoingItem.Location = New System.Drawing.Point(4, 22)
        Me.tpOutgoingItem.Name = "tpOutgoingItem"
        Me.tpOutgoingItem.Padding = New System.Windows.Forms.Padding(3)
        Me.tpOutgoingItem.Size = New System.Drawing.Size(479, 242)
        Me.tpOutgoingItem.TabIndex = 1
        Me.tpOutgoingItem.Text = "Vydané zboží"
        Me.tpOutgoingItem.UseVisualStyleBackColor = True
        '
        'splitOutgoing
        '
        Me.splitOutgoing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitOutgoing.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.splitOutgoing.IsSplitterFixed = True
        Me.splitOutgoing.Location = New System.Drawing.Point(3, 3)
        Me.splitOutgoing.Name = "splitOutgoing"
        Me.splitOutgoing.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.splitOutgoing.Panel1MinSize = 105
        '
        'splitOutgoing.Panel2
        '
        Me.splitOutgoing.Panel2.Controls.Add(Me.SerialOutPanel)
        Me.splitOutgoing.Panel2MinSize = 50
        Me.splitOutgoing.Size = New System.Drawing.Size(473, 236)
        Me.splitOutgoing.SplitterDistance = 105
        Me.splitOutgoing.TabIndex = 0
        '
        'SerialOutPanel
        '
        Me.SerialOutPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SerialOutPanel.Location = New System.Drawing.Point(0, 3)
        Me.SerialOutPanel.Name = "SerialOutPanel"
        Me.SerialOutPanel.Size = New System.Drawing.Size(473, 124)
        Me.SerialOutPanel.TabIndex = 0
        '
        'pnlIncoming
        '
        Me.pnlIncoming.Controls.Add(Me.txtIncomingPrice)
        Me.pnlIncoming.Controls.Add(Me.Label20)
        Me.pnlIncoming.Controls.Add(Me.Label16)
        Me.pnlIncoming.Controls.Add(Me.Label21)
        Me.pnlIncoming.Controls.Add(Me.txtIncomingCustomerRequest)
        Me.pnlIncoming.Controls.Add(Me.Label17)
        Me.pnlIncoming.Controls.Add(Me.dtpIncomingDateBuy)
        Me.pnlIncoming.Controls.Add(Me.Label18)
        Me.pnlIncoming.Controls.Add(Me.txtIncomingDefect)
        Me.pnlIncoming.Controls.Add(Me.lblDate)
        Me.pnlIncoming.Controls.Add(Me.dtpIncomingDate)
        Me.pnlIncoming.Controls.Add(Me.lblTitle)
        Me.pnlIncoming.Controls.Add(Me.lblQuantity)
        Me.pnlIncoming.Controls.Add(Me.txtIncomingQuantity)
        Me.pnlIncoming.Controls.Add(Me.txtIncomingTitle)
        Me.pnlIncoming.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlIncoming.Location = New System.Drawing.Point(0, 0)
        Me.pnlIncoming.Name = "pnlIncoming"
        Me.pnlIncoming.Size = New System.Drawing.Size(473, 165)
        Me.pnlIncoming.TabIndex = 0
        '
        'txtIncomingPrice
        '
        Me.txtIncomingPrice.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource, "ProductInPrice", True))
        Me.txtIncomingPrice.Decimals = 2
        Me.txtIncomingPrice.Location = New System.Drawing.Point(131, 33)
        Me.txtIncomingPrice.Name = "txtIncomingPrice"
        Me.txtIncomingPrice.Size = New System.Drawing.Size(109, 20)
        Me.txtIncomingPrice.TabIndex = 102
        Me.txtIncomingPrice.Text = "0,00"
        Me.txtIncomingPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtIncomingPrice.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(246, 36)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(20, 13)
        Me.Label20.TabIndex = 108
        Me.Label20.Text = "Kč"
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(11, 138)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(114, 13)
        Me.Label16.TabIndex = 120
        Me.Label16.Text = "Požadavek zákazníka"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(93, 36)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(32, 13)
        Me.Label21.TabIndex = 107
        Me.Label21.Text = "Cena"
        '
        'txtIncomingCustomerRequest
        '
        Me.txtIncomingCustomerRequest.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIncomingCustomerRequest.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "ProductInRequest", True))
        Me.txtIncomingCustomerRequest.Location = New System.Drawing.Point(131, 135)
        Me.txtIncomingCustomerRequest.MaxLength = 255
        Me.txtIncomingCustomerRequest.Name = "txtIncomingCustomerRequest"
        Me.txtIncomingCustomerRequest.Size = New System.Drawing.Size(336, 20)
        Me.txtIncomingCustomerRequest.TabIndex = 106
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(48, 60)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(77, 13)
        Me.Label17.TabIndex = 119
        Me.Label17.Text = "Datum nákupu"
        '
        'dtpIncomingDateBuy
        '
        Me.dtpIncomingDateBuy.CustomFormat = "d. MMMM yyyy"
        Me.dtpIncomingDateBuy.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource, "ProductInDateBuy", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "d"))
        Me.dtpIncomingDateBuy.Location = New System.Drawing.Point(131, 56)
        Me.dtpIncomingDateBuy.MaxDate = New Date(3000, 12, 31, 0, 0, 0, 0)
        Me.dtpIncomingDateBuy.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.dtpIncomingDateBuy.Name = "dtpIncomingDateBuy"
        Me.dtpIncomingDateBuy.Size = New System.Drawing.Size(135, 20)
        Me.dtpIncomingDateBuy.TabIndex = 103
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(55, 105)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(70, 13)
        Me.Label18.TabIndex = 118
        Me.Label18.Text = "Popis závady"
        '
        'txtIncomingDefect
        '
        Me.txtIncomingDefect.AcceptsReturn = True
        Me.txtIncomingDefect.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIncomingDefect.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "ProductInDefect", True))
        Me.txtIncomingDefect.Location = New System.Drawing.Point(131, 102)
        Me.txtIncomingDefect.Multiline = True
        Me.txtIncomingDefect.Name = "txtIncomingDefect"
        Me.txtIncomingDefect.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtIncomingDefect.Size = New System.Drawing.Size(336, 30)
        Me.txtIncomingDefect.TabIndex = 105
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(28, 83)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(97, 13)
        Me.lblDate.TabIndex = 117
        Me.lblDate.Text = "Datum přijetí zboží"
        '
        'dtpIncomingDate
        '
        Me.dtpIncomingDate.CustomFormat = "d. MMMM yyyy"
        Me.dtpIncomingDate.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource, "ProductInDate", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "d"))
        Me.dtpIncomingDate.Location = New System.Drawing.Point(131, 79)
        Me.dtpIncomingDate.MaxDate = New Date(3000, 12, 31, 0, 0, 0, 0)
        Me.dtpIncomingDate.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.dtpIncomingDate.Name = "dtpIncomingDate"
        Me.dtpIncomingDate.Size = New System.Drawing.Size(135, 20)
        Me.dtpIncomingDate.TabIndex = 104
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Location = New System.Drawing.Point(87, 13)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(38, 13)
        Me.lblTitle.TabIndex = 116
        Me.lblTitle.Text = "Název"
        '
        'lblQuantity
        '
        Me.lblQuantity.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblQuantity.AutoSize = True
        Me.lblQuantity.Location = New System.Drawing.Point(449, 13)
        Me.lblQuantity.Name = "lblQuantity"
        Me.lblQuantity.Size = New System.Drawing.Size(18, 13)
        Me.lblQuantity.TabIndex = 115
        Me.lblQuantity.Text = "ks"
        '
        'txtIncomingQuantity
        '
        Me.txtIncomingQuantity.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIncomingQuantity.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "ProductInQuantity", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "N0"))
        Me.txtIncomingQuantity.Location = New System.Drawing.Point(390, 10)
        Me.txtIncomingQuantity.Name = "txtIncomingQuantity"
        Me.txtIncomingQuantity.Size = New System.Drawing.Size(56, 20)
        Me.txtIncomingQuantity.TabIndex = 101
        '
        'txtIncomingTitle
        '
        Me.txtIncomingTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIncomingTitle.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "ProductInTitle", True))
        Me.txtIncomingTitle.Location = New System.Drawing.Point(131, 10)
        Me.txtIncomingTitle.MaxLength = 255
        Me.txtIncomingTitle.Name = "txtIncomingTitle"
        Me.txtIncomingTitle.Size = New System.Drawing.Size(253, 20)
        Me.txtIncomingTitle.TabIndex = 100
        '
        'pnlIncomingSerial
        '
        Me.pnlIncomingSerial.Controls.Add(Me.GroupBox1)
        Me.pnlIncomingSerial.Controls.Add(Me.txtIncomingPriceSerial)
        Me.pnlIncomingSerial.Controls.Add(Me.Label24)
        Me.pnlIncomingSerial.Controls.Add(Me.Label25)
        Me.pnlIncomingSerial.Controls.Add(Me.Label26)
        Me.pnlIncomingSerial.Controls.Add(Me.txtIncomingCustomerRequestSerial)
        Me.pnlIncomingSerial.Controls.Add(Me.Label27)
        Me.pnlIncomingSerial.Controls.Add(Me.dtpIncomingDateBuySerial)
        Me.pnlIncomingSerial.Controls.Add(Me.Label29)
        Me.pnlIncomingSerial.Controls.Add(Me.txtIncomingDefectSerial)
        Me.pnlIncomingSerial.Controls.Add(Me.Label30)
        Me.pnlIncomingSerial.Controls.Add(Me.dtpIncomingDateSerial)
        Me.pnlIncomingSerial.Controls.Add(Me.Label31)
        Me.pnlIncomingSerial.Controls.Add(Me.txtIncomingTitleSerial)
        Me.pnlIncomingSerial.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlIncomingSerial.Location = New System.Drawing.Point(0, 0)
        Me.pnlIncomingSerial.Name = "pnlIncomingSerial"
        Me.pnlIncomingSerial.Size = New System.Drawing.Size(473, 165)
        Me.pnlIncomingSerial.TabIndex = 121
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.txtIncomingQuantityTotal)
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.Label35)
        Me.GroupBox1.Controls.Add(Me.txtIncomingQuantityWithSerial)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.txtIncomingQuantityWithoutSerial)
        Me.GroupBox1.Location = New System.Drawing.Point(277, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(186, 88)
        Me.GroupBox1.TabIndex = 121
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Počet"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DimGray
        Me.Panel1.Location = New System.Drawing.Point(8, 57)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(170, 2)
        Me.Panel1.TabIndex = 107
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(162, 64)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(18, 13)
        Me.Label32.TabIndex = 106
        Me.Label32.Text = "ks"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(25, 64)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(42, 13)
        Me.Label33.TabIndex = 105
        Me.Label33.Text = "Celkem"
        '
        'txtIncomingQuantityTotal
        '
        Me.txtIncomingQuantityTotal.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "ProductInQuantityTotal", True, System.Windows.Forms.DataSourceUpdateMode.Never))
        Me.txtIncomingQuantityTotal.Enabled = False
        Me.txtIncomingQuantityTotal.Location = New System.Drawing.Point(73, 61)
        Me.txtIncomingQuantityTotal.Name = "txtIncomingQuantityTotal"
        Me.txtIncomingQuantityTotal.Size = New System.Drawing.Size(83, 20)
        Me.txtIncomingQuantityTotal.TabIndex = 104
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(162, 38)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(18, 13)
        Me.Label34.TabIndex = 103
        Me.Label34.Text = "ks"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(8, 38)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(59, 13)
        Me.Label35.TabIndex = 102
        Me.Label35.Text = "Včetně SN"
        '
        'txtIncomingQuantityWithSerial
        '
        Me.txtIncomingQuantityWithSerial.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "ProductInQuantitySerial", True, System.Windows.Forms.DataSourceUpdateMode.Never, Nothing, "N0"))
        Me.txtIncomingQuantityWithSerial.Enabled = False
        Me.txtIncomingQuantityWithSerial.Location = New System.Drawing.Point(73, 35)
        Me.txtIncomingQuantityWithSerial.Name = "txtIncomingQuantityWithSerial"
        Me.txtIncomingQuantityWithSerial.Size = New System.Drawing.Size(83, 20)
        Me.txtIncomingQuantityWithSerial.TabIndex = 101
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(162, 17)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(18, 13)
        Me.Label36.TabIndex = 100
        Me.Label36.Text = "ks"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(24, 17)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(43, 13)
        Me.Label37.TabIndex = 99
        Me.Label37.Text = "Bez SN"
        '
        'txtIncomingQuantityWithoutSerial
        '
        Me.txtIncomingQuantityWithoutSerial.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "ProductInQuantity", True))
        Me.txtIncomingQuantityWithoutSerial.Location = New System.Drawing.Point(73, 14)
        Me.txtIncomingQuantityWithoutSerial.Name = "txtIncomingQuantityWithoutSerial"
        Me.txtIncomingQuantityWithoutSerial.Size = New System.Drawing.Size(83, 20)
        Me.txtIncomingQuantityWithoutSerial.TabIndex = 201
        '
        'txtIncomingPriceSerial
        '
        Me.txtIncomingPriceSerial.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIncomingPriceSerial.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource, "ProductInPrice", True))
        Me.txtIncomingPriceSerial.Decimals = 2
        Me.txtIncomingPriceSerial.Location = New System.Drawing.Point(131, 33)
        Me.txtIncomingPriceSerial.Name = "txtIncomingPriceSerial"
        Me.txtIncomingPriceSerial.Size = New System.Drawing.Size(109, 20)
        Me.txtIncomingPriceSerial.TabIndex = 202
        Me.txtIncomingPriceSerial.Text = "0,00"
        Me.txtIncomingPriceSerial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtIncomingPriceSerial.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label24
        '
        Me.Label24.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(246, 36)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(20, 13)
        Me.Label24.TabIndex = 108
        Me.Label24.Text = "Kč"
        '
        'Label25
        '
        Me.Label25.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(11, 138)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(114, 13)
        Me.Label25.TabIndex = 120
        Me.Label25.Text = "Požadavek zákazníka"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(93, 36)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(32, 13)
        Me.Label26.TabIndex = 107
        Me.Label26.Text = "Cena"
        '
        'txtIncomingCustomerRequestSerial
        '
        Me.txtIncomingCustomerRequestSerial.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIncomingCustomerRequestSerial.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "ProductInRequest", True))
        Me.txtIncomingCustomerRequestSerial.Location = New System.Drawing.Point(131, 135)
        Me.txtIncomingCustomerRequestSerial.MaxLength = 255
        Me.txtIncomingCustomerRequestSerial.Name = "txtIncomingCustomerRequestSerial"
        Me.txtIncomingCustomerRequestSerial.Size = New System.Drawing.Size(333, 20)
        Me.txtIncomingCustomerRequestSerial.TabIndex = 206
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(48, 60)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(77, 13)
        Me.Label27.TabIndex = 119
        Me.Label27.Text = "Datum nákupu"
        '
        'dtpIncomingDateBuySerial
        '
        Me.dtpIncomingDateBuySerial.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpIncomingDateBuySerial.CustomFormat = "d. MMMM yyyy"
        Me.dtpIncomingDateBuySerial.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource, "ProductInDateBuy", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "d"))
        Me.dtpIncomingDateBuySerial.Location = New System.Drawing.Point(131, 56)
        Me.dtpIncomingDateBuySerial.MaxDate = New Date(3000, 12, 31, 0, 0, 0, 0)
        Me.dtpIncomingDateBuySerial.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.dtpIncomingDateBuySerial.Name = "dtpIncomingDateBuySerial"
        Me.dtpIncomingDateBuySerial.Size = New System.Drawing.Size(135, 20)
        Me.dtpIncomingDateBuySerial.TabIndex = 111
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(55, 105)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(70, 13)
        Me.Label29.TabIndex = 118
        Me.Label29.Text = "Popis závady"
        '
        'txtIncomingDefectSerial
        '
        Me.txtIncomingDefectSerial.AcceptsReturn = True
        Me.txtIncomingDefectSerial.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIncomingDefectSerial.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "ProductInDefect", True))
        Me.txtIncomingDefectSerial.Location = New System.Drawing.Point(131, 102)
        Me.txtIncomingDefectSerial.Multiline = True
        Me.txtIncomingDefectSerial.Name = "txtIncomingDefectSerial"
        Me.txtIncomingDefectSerial.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtIncomingDefectSerial.Size = New System.Drawing.Size(333, 30)
        Me.txtIncomingDefectSerial.TabIndex = 205
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(28, 83)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(97, 13)
        Me.Label30.TabIndex = 117
        Me.Label30.Text = "Datum přijetí zboží"
        '
        'dtpIncomingDateSerial
        '
        Me.dtpIncomingDateSerial.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpIncomingDateSerial.CustomFormat = "d. MMMM yyyy"
        Me.dtpIncomingDateSerial.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource, "ProductInDate", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "d"))
        Me.dtpIncomingDateSerial.Location = New System.Drawing.Point(131, 79)
        Me.dtpIncomingDateSerial.MaxDate = New Date(3000, 12, 31, 0, 0, 0, 0)
        Me.dtpIncomingDateSerial.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.dtpIncomingDateSerial.Name = "dtpIncomingDateSerial"
        Me.dtpIncomingDateSerial.Size = New System.Drawing.Size(135, 20)
        Me.dtpIncomingDateSerial.TabIndex = 112
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(87, 13)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(38, 13)
        Me.Label31.TabIndex = 116
        Me.Label31.Text = "Název"
        '
        'txtIncomingTitleSerial
        '
        Me.txtIncomingTitleSerial.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIncomingTitleSerial.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "ProductInTitle", True))
        Me.txtIncomingTitleSerial.Location = New System.Drawing.Point(131, 10)
        Me.txtIncomingTitleSerial.MaxLength = 255
        Me.txtIncomingTitleSerial.Name = "txtIncomingTitleSerial"
        Me.txtIncomingTitleSerial.Size = New System.Drawing.Size(135, 20)
        Me.txtIncomingTitleSerial.TabIndex = 200
        '
        'pnlOutgoing
        '
        Me.pnlOutgoing.Controls.Add(Me.txtOutgoingPrice)
        Me.pnlOutgoing.Controls.Add(Me.Label51)
        Me.pnlOutgoing.Controls.Add(Me.Label53)
        Me.pnlOutgoing.Controls.Add(Me.Label54)
        Me.pnlOutgoing.Controls.Add(Me.dtpOutgoingDate)
        Me.pnlOutgoing.Controls.Add(Me.Label57)
        Me.pnlOutgoing.Controls.Add(Me.Label58)
        Me.pnlOutgoing.Controls.Add(Me.txtOutgoingQuantity)
        Me.pnlOutgoing.Controls.Add(Me.txtOutgoingTitle)
        Me.pnlOutgoing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlOutgoing.Location = New System.Drawing.Point(0, 0)
        Me.pnlOutgoing.Name = "pnlOutgoing"
        Me.pnlOutgoing.Size = New System.Drawing.Size(473, 105)
        Me.pnlOutgoing.TabIndex = 1
        '
        'txtOutgoingPrice
        '
        Me.txtOutgoingPrice.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource, "ProductOutPrice", True))
        Me.txtOutgoingPrice.Decimals = 2
        Me.txtOutgoingPrice.Location = New System.Drawing.Point(120, 33)
        Me.txtOutgoingPrice.Name = "txtOutgoingPrice"
        Me.txtOutgoingPrice.Size = New System.Drawing.Size(135, 20)
        Me.txtOutgoingPrice.TabIndex = 302
        Me.txtOutgoingPrice.Text = "0,00"
        Me.txtOutgoingPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtOutgoingPrice.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(261, 36)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(20, 13)
        Me.Label51.TabIndex = 108
        Me.Label51.Text = "Kč"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(82, 36)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(32, 13)
        Me.Label53.TabIndex = 107
        Me.Label53.Text = "Cena"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(11, 59)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(103, 13)
        Me.Label54.TabIndex = 119
        Me.Label54.Text = "Datum vydání zboží"
        '
        'dtpOutgoingDate
        '
        Me.dtpOutgoingDate.CustomFormat = "d. MMMM yyyy"
        Me.dtpOutgoingDate.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource, "ProductOutDate", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "d"))
        Me.dtpOutgoingDate.Location = New System.Drawing.Point(120, 56)
        Me.dtpOutgoingDate.MaxDate = New Date(3000, 12, 31, 0, 0, 0, 0)
        Me.dtpOutgoingDate.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.dtpOutgoingDate.Name = "dtpOutgoingDate"
        Me.dtpOutgoingDate.Size = New System.Drawing.Size(135, 20)
        Me.dtpOutgoingDate.TabIndex = 303
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(76, 13)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(38, 13)
        Me.Label57.TabIndex = 116
        Me.Label57.Text = "Název"
        '
        'Label58
        '
        Me.Label58.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(443, 13)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(18, 13)
        Me.Label58.TabIndex = 115
        Me.Label58.Text = "ks"
        '
        'txtOutgoingQuantity
        '
        Me.txtOutgoingQuantity.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOutgoingQuantity.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "ProductOutQuantity", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "N0"))
        Me.txtOutgoingQuantity.Location = New System.Drawing.Point(384, 10)
        Me.txtOutgoingQuantity.Name = "txtOutgoingQuantity"
        Me.txtOutgoingQuantity.Size = New System.Drawing.Size(56, 20)
        Me.txtOutgoingQuantity.TabIndex = 301
        '
        'txtOutgoingTitle
        '
        Me.txtOutgoingTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOutgoingTitle.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "ProductOutTitle", True))
        Me.txtOutgoingTitle.Location = New System.Drawing.Point(120, 10)
        Me.txtOutgoingTitle.MaxLength = 255
        Me.txtOutgoingTitle.Name = "txtOutgoingTitle"
        Me.txtOutgoingTitle.Size = New System.Drawing.Size(258, 20)
        Me.txtOutgoingTitle.TabIndex = 300
        '
        'pnlOutgoingSerial
        '
        Me.pnlOutgoingSerial.Controls.Add(Me.GroupBox2)
        Me.pnlOutgoingSerial.Controls.Add(Me.txtOutgoingPriceSerial)
        Me.pnlOutgoingSerial.Controls.Add(Me.Label44)
        Me.pnlOutgoingSerial.Controls.Add(Me.Label46)
        Me.pnlOutgoingSerial.Controls.Add(Me.Label49)
        Me.pnlOutgoingSerial.Controls.Add(Me.dtpOutgoingDateSerial)
        Me.pnlOutgoingSerial.Controls.Add(Me.Label50)
        Me.pnlOutgoingSerial.Controls.Add(Me.txtOutgoingTitleSerial)
        Me.pnlOutgoingSerial.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlOutgoingSerial.Location = New System.Drawing.Point(0, 0)
        Me.pnlOutgoingSerial.Name = "pnlOutgoingSerial"
        Me.pnlOutgoingSerial.Size = New System.Drawing.Size(473, 105)
        Me.pnlOutgoingSerial.TabIndex = 121
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Panel3)
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Controls.Add(Me.txtOutgoingQuantityTotal)
        Me.GroupBox2.Controls.Add(Me.Label40)
        Me.GroupBox2.Controls.Add(Me.Label41)
        Me.GroupBox2.Controls.Add(Me.txtOutgoingQuantityWithSerial)
        Me.GroupBox2.Controls.Add(Me.Label42)
        Me.GroupBox2.Controls.Add(Me.Label43)
        Me.GroupBox2.Controls.Add(Me.txtOutgoingQuantityWithoutSerial)
        Me.GroupBox2.Location = New System.Drawing.Point(277, 10)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(186, 88)
        Me.GroupBox2.TabIndex = 122
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Počet"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.DimGray
        Me.Panel3.Location = New System.Drawing.Point(8, 57)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(170, 2)
        Me.Panel3.TabIndex = 107
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(162, 64)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(18, 13)
        Me.Label38.TabIndex = 106
        Me.Label38.Text = "ks"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(25, 64)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(42, 13)
        Me.Label39.TabIndex = 105
        Me.Label39.Text = "Celkem"
        '
        'txtOutgoingQuantityTotal
        '
        Me.txtOutgoingQuantityTotal.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "ProductOutQuantityTotal", True, System.Windows.Forms.DataSourceUpdateMode.Never))
        Me.txtOutgoingQuantityTotal.Enabled = False
        Me.txtOutgoingQuantityTotal.Location = New System.Drawing.Point(73, 61)
        Me.txtOutgoingQuantityTotal.Name = "txtOutgoingQuantityTotal"
        Me.txtOutgoingQuantityTotal.Size = New System.Drawing.Size(83, 20)
        Me.txtOutgoingQuantityTotal.TabIndex = 104
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(162, 38)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(18, 13)
        Me.Label40.TabIndex = 103
        Me.Label40.Text = "ks"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(8, 38)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(59, 13)
        Me.Label41.TabIndex = 102
        Me.Label41.Text = "Včetně SN"
        '
        'txtOutgoingQuantityWithSerial
        '
        Me.txtOutgoingQuantityWithSerial.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "ProductOutQuantitySerial", True, System.Windows.Forms.DataSourceUpdateMode.Never, Nothing, "N0"))
        Me.txtOutgoingQuantityWithSerial.Enabled = False
        Me.txtOutgoingQuantityWithSerial.Location = New System.Drawing.Point(73, 35)
        Me.txtOutgoingQuantityWithSerial.Name = "txtOutgoingQuantityWithSerial"
        Me.txtOutgoingQuantityWithSerial.Size = New System.Drawing.Size(83, 20)
        Me.txtOutgoingQuantityWithSerial.TabIndex = 101
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(162, 17)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(18, 13)
        Me.Label42.TabIndex = 100
        Me.Label42.Text = "ks"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(24, 17)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(43, 13)
        Me.Label43.TabIndex = 99
        Me.Label43.Text = "Bez SN"
        '
        'txtOutgoingQuantityWithoutSerial
        '
        Me.txtOutgoingQuantityWithoutSerial.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "ProductOutQuantity", True))
        Me.txtOutgoingQuantityWithoutSerial.Location = New System.Drawing.Point(73, 14)
        Me.txtOutgoingQuantityWithoutSerial.Name = "txtOutgoingQuantityWithoutSerial"
        Me.txtOutgoingQuantityWithoutSerial.Size = New System.Drawing.Size(83, 20)
        Me.txtOutgoingQuantityWithoutSerial.TabIndex = 401
        '
        'txtOutgoingPriceSerial
        '
        Me.txtOutgoingPriceSerial.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource, "ProductOutPrice", True))
        Me.txtOutgoingPriceSerial.Decimals = 2
        Me.txtOutgoingPriceSerial.Location = New System.Drawing.Point(119, 40)
        Me.txtOutgoingPriceSerial.Name = "txtOutgoingPriceSerial"
        Me.txtOutgoingPriceSerial.Size = New System.Drawing.Size(123, 20)
        Me.txtOutgoingPriceSerial.TabIndex = 402
        Me.txtOutgoingPriceSerial.Text = "0,00"
        Me.txtOutgoingPriceSerial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtOutgoingPriceSerial.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(247, 43)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(20, 13)
        Me.Label44.TabIndex = 108
        Me.Label44.Text = "Kč"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(81, 43)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(32, 13)
        Me.Label46.TabIndex = 107
        Me.Label46.Text = "Cena"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(10, 67)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(103, 13)
        Me.Label49.TabIndex = 117
        Me.Label49.Text = "Datum vydání zboží"
        '
        'dtpOutgoingDateSerial
        '
        Me.dtpOutgoingDateSerial.CustomFormat = "d. MMMM yyyy"
        Me.dtpOutgoingDateSerial.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource, "ProductOutDate", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "d"))
        Me.dtpOutgoingDateSerial.Location = New System.Drawing.Point(119, 63)
        Me.dtpOutgoingDateSerial.MaxDate = New Date(3000, 12, 31, 0, 0, 0, 0)
        Me.dtpOutgoingDateSerial.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.dtpOutgoingDateSerial.Name = "dtpOutgoingDateSerial"
        Me.dtpOutgoingDateSerial.Size = New System.Drawing.Size(146, 20)
        Me.dtpOutgoingDateSerial.TabIndex = 403
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(75, 20)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(38, 13)
        Me.Label50.TabIndex = 116
        Me.Label50.Text = "Název"
        '
        'txtOutgoingTitleSerial
        '
        Me.txtOutgoingTitleSerial.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOutgoingTitleSerial.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "ProductOutTitle", True))
        Me.txtOutgoingTitleSerial.Location = New System.Drawing.Point(119, 17)
        Me.txtOutgoingTitleSerial.MaxLength = 255
        Me.txtOutgoingTitleSerial.Name = "txtOutgoingTitleSerial"
        Me.txtOutgoingTitleSerial.Size = New System.Drawing.Size(146, 20)
        Me.txtOutgoingTitleSerial.TabIndex = 400
        '
        'ParcelButton
        '
        Me.ParcelButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddParcelButton, Me.AddBarcodeButton, Me.ToolStripSeparator2, Me.ShowPackageButton})
        Me.ParcelButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.box
        Me.ParcelButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ParcelButton.Name = "ParcelButton"
        Me.ParcelButton.Size = New System.Drawing.Size(72, 22)
        Me.ParcelButton.Text = "Zásil&ky"
        Me.ParcelButton.ToolTipText = "Zobrazí možné akce se zásilkami spojenými s touto objednávkou. (Alt+K)"
        '
        'AddParcelButton
        '
        Me.AddParcelButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.box_plus_16
        Me.AddParcelButton.Name = "AddParcelButton"
        Me.AddParcelButton.Size = New System.Drawing.Size(180, 22)
        Me.AddParcelButton.Text = "&Přidat zásilku"
        Me.AddParcelButton.ToolTipText = "Zobrazí okno pro přidání nové zásilky k této objednávce. (Alt+K+P)"
        '
        'AddBarcodeButton
        '
        Me.AddBarcodeButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.barcode_plus_16
        Me.AddBarcodeButton.Name = "AddBarcodeButton"
        Me.AddBarcodeButton.Size = New System.Drawing.Size(180, 22)
        Me.AddBarcodeButton.Text = "Přidat čá&rový kód"
        Me.AddBarcodeButton.ToolTipText = " Zobrazí formulář pro zadání čárového kódu k evidovaným zásilkám. (Alt+K+R)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(177, 6)
        '
        'ShowPackageButton
        '
        Me.ShowPackageButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.box_arrow
        Me.ShowPackageButton.Name = "ShowPackageButton"
        Me.ShowPackageButton.Size = New System.Drawing.Size(180, 22)
        Me.ShowPackageButton.Text = "Z&obrazit zásilky"
        Me.ShowPackageButton.ToolTipText = "Zobrazí všechny zásilky spjaté s touto objednávkou. (Alt+K+O)"
        '
        'CustomerForm
        '
        Me.ClientSize = New System.Drawing.Size(487, 512)
        Me.Controls.Add(Me.SplitContainer1)
        Me.DataSource = GetType(Ralvaro.Model.ServisCustomerBase)
        Me.MinimumSize = New System.Drawing.Size(503, 550)
        Me.Name = "CustomerForm"
        Me.Text = "Karta reklamace zákazníka"
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.tcAddress.ResumeLayout(False)
        Me.tpInvAddress.ResumeLayout(False)
        Me.tpPostAddress.ResumeLayout(False)
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tpIncomingItem.ResumeLayout(False)
        Me.splitIncoming.Panel2.ResumeLayout(False)
        CType(Me.splitIncoming, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitIncoming.ResumeLayout(False)
        Me.tpOutgoingItem.ResumeLayout(False)
        Me.splitOutgoing.Panel2.ResumeLayout(False)
        CType(Me.splitOutgoing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitOutgoing.ResumeLayout(False)
        Me.pnlIncoming.ResumeLayout(False)
        Me.pnlIncoming.PerformLayout()
        Me.pnlIncomingSerial.ResumeLayout(False)
        Me.pnlIncomingSerial.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlOutgoing.ResumeLayout(False)
        Me.pnlOutgoing.PerformLayout()
        Me.pnlOutgoingSerial.ResumeLayout(False)
        Me.pnlOutgoingSerial.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cbState As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbHistory As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbproduct As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsbSelectItemInOrder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsbPrintItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbEmail As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtIdentifier As System.Windows.Forms.TextBox
    Friend WithEvents tcAddress As System.Windows.Forms.TabControl
    Friend WithEvents tpInvAddress As System.Windows.Forms.TabPage
    Friend WithEvents tpPostAddress As System.Windows.Forms.TabPage
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents tsbCustomer As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsbSelectItemIn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSelectItemOut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbSolution As System.Windows.Forms.ComboBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpIncomingItem As System.Windows.Forms.TabPage
    Friend WithEvents splitIncoming As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlIncoming As System.Windows.Forms.Panel
    Friend WithEvents txtIncomingPrice As Controls.DecimalTextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtIncomingCustomerRequest As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents dtpIncomingDateBuy As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtIncomingDefect As System.Windows.Forms.TextBox
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents dtpIncomingDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblQuantity As System.Windows.Forms.Label
    Friend WithEvents txtIncomingQuantity As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtIncomingTitle As System.Windows.Forms.TextBox
    Friend WithEvents tpOutgoingItem As System.Windows.Forms.TabPage
    Friend WithEvents pnlIncomingSerial As System.Windows.Forms.Panel
    Friend WithEvents txtIncomingPriceSerial As Controls.DecimalTextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtIncomingCustomerRequestSerial As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents dtpIncomingDateBuySerial As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtIncomingDefectSerial As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents dtpIncomingDateSerial As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtIncomingTitleSerial As System.Windows.Forms.TextBox
    Friend WithEvents splitOutgoing As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlOutgoing As System.Windows.Forms.Panel
    Friend WithEvents pnlOutgoingSerial As System.Windows.Forms.Panel
    Friend WithEvents txtOutgoingPriceSerial As Controls.DecimalTextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents dtpOutgoingDateSerial As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents txtOutgoingTitleSerial As System.Windows.Forms.TextBox
    Friend WithEvents txtOutgoingPrice As Controls.DecimalTextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents dtpOutgoingDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents txtOutgoingQuantity As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtOutgoingTitle As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtIncomingQuantityTotal As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtIncomingQuantityWithSerial As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtIncomingQuantityWithoutSerial As System.Windows.Forms.MaskedTextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtOutgoingQuantityTotal As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtOutgoingQuantityWithSerial As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtOutgoingQuantityWithoutSerial As System.Windows.Forms.MaskedTextBox
    Friend WithEvents tsbFillItemOut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbSelectCustomer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbRemoveCustomer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbChangeAddress As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbCopyAddress As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbRemoveItemIn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbRemoveItemOut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SerialInPanel As Controls.SerialPanel
    Friend WithEvents SerialOutPanel As Controls.SerialPanel
    Friend WithEvents InvAddressPanel As Controls.AddressPanel
    Friend WithEvents PostAddressPanel As Controls.AddressPanel

    Friend WithEvents ParcelButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents AddParcelButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddBarcodeButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShowPackageButton As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
