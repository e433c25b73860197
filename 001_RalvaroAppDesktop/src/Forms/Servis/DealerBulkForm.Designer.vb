Namespace Forms.Servis
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DealerBulkForm
    Inherits BindingForm

    'Formulář přepisuje metodu Dispose, aby vyčistil seznam součástí.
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

    'Vyžadováno návrhářem Windows Form
    Private components As System.ComponentModel.IContainer

    'POZNÁMKA: následující procedura je vyžadována návrhářem Windows Form
    'Může být modifikována pomocí návrháře Windows Form.  
    'Neupravovat pomocí editoru zdrojového kódu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.lblState = New System.Windows.Forms.Label()
        Me.pnlState = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmdState = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtIdentifier = New System.Windows.Forms.TextBox()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsbPrintItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsbSelectCustomer = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbRemoveCustomer = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbChangeAddress = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbCopyAddress = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbHistory = New System.Windows.Forms.ToolStripButton()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.dtpCreateDate = New System.Windows.Forms.DateTimePicker()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.tcAddress = New System.Windows.Forms.TabControl()
        Me.tpInvAddress = New System.Windows.Forms.TabPage()
        Me.InvAddressPanel = New Ralvaro.App.Desktop.Controls.AddressPanel()
        Me.tpPostAddress = New System.Windows.Forms.TabPage()
        Me.PostAddressPanel = New Ralvaro.App.Desktop.Controls.AddressPanel()
        Me.tsOutgoing = New System.Windows.Forms.ToolStrip()
        Me.tsbAdd = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsbAddExisting = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsbRemove = New System.Windows.Forms.ToolStripButton()
        Me.lblCount = New System.Windows.Forms.ToolStripLabel()
        Me.lblPriceHeader = New System.Windows.Forms.ToolStripLabel()
        Me.ItemBGV = New BasicGridView(Me.components)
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
        Me.pnlState.SuspendLayout()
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
        Me.BindingSource.DataSource = GetType(Ralvaro.Model.ServisDealerBulkBase)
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblState)
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlState)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdState)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label15)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label28)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtIdentifier)
        Me.SplitContainer1.Panel1.Controls.Add(Me.tsMain)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label22)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtNote)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label20)
        Me.SplitContainer1.Panel1.Controls.Add(Me.dtpCreateDate)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label14)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtPhone)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label13)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtEmail)
        Me.SplitContainer1.Panel1.Controls.Add(Me.tcAddress)
        Me.SplitContainer1.Panel1MinSize = 250
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.tsOutgoing)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ItemBGV)
        Me.SplitContainer1.Panel2MinSize = 50
        Me.SplitContainer1.Size = New System.Drawing.Size(510, 412)
        Me.SplitContainer1.SplitterDistance = 250
        Me.SplitContainer1.TabIndex = 93
        '
        'lblState
        '
        Me.lblState.AutoSize = True
        Me.lblState.Location = New System.Drawing.Point(85, 40)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(42, 13)
        Me.lblState.TabIndex = 128
        Me.lblState.Text = "lblState"
        '
        'pnlState
        '
        Me.pnlState.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlState.Controls.Add(Me.Label19)
        Me.pnlState.Controls.Add(Me.Label18)
        Me.pnlState.Controls.Add(Me.Label17)
        Me.pnlState.Controls.Add(Me.Label16)
        Me.pnlState.Location = New System.Drawing.Point(110, 55)
        Me.pnlState.Name = "pnlState"
        Me.pnlState.Size = New System.Drawing.Size(110, 41)
        Me.pnlState.TabIndex = 127
        Me.pnlState.Visible = False
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label19.Location = New System.Drawing.Point(82, 21)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label19.Size = New System.Drawing.Size(23, 13)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "122"
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.Location = New System.Drawing.Point(82, 5)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label18.Size = New System.Drawing.Size(23, 13)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "10"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(3, 21)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(69, 13)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Vyřízena"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(3, 5)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(69, 13)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "K odeslání"
        '
        'cmdState
        '
        Me.cmdState.FlatAppearance.BorderSize = 0
        Me.cmdState.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdState.Image = My.Resources.Resources.arrow_down_16
        Me.cmdState.Location = New System.Drawing.Point(201, 37)
        Me.cmdState.Name = "cmdState"
        Me.cmdState.Size = New System.Drawing.Size(16, 16)
        Me.cmdState.TabIndex = 126
        Me.cmdState.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(50, 40)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 13)
        Me.Label15.TabIndex = 125
        Me.Label15.Text = "Stav"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(17, 62)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(62, 13)
        Me.Label28.TabIndex = 124
        Me.Label28.Text = "Identifikace"
        '
        'txtIdentifier
        '
        Me.txtIdentifier.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Identifier", True))
        Me.txtIdentifier.Location = New System.Drawing.Point(83, 59)
        Me.txtIdentifier.MaxLength = 50
        Me.txtIdentifier.Name = "txtIdentifier"
        Me.txtIdentifier.Size = New System.Drawing.Size(137, 20)
        Me.txtIdentifier.TabIndex = 5
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel, Me.ToolStripSeparator1, Me.tsbPrint, Me.ToolStripButton1, Me.ParcelButton, Me.tsbHistory})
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
        Me.tsbPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbPrintItem})
        Me.tsbPrint.Image = My.Resources.Resources.print_16x16
        Me.tsbPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(57, 22)
        Me.tsbPrint.Text = "&Tisk"
        Me.tsbPrint.ToolTipText = "Zobrazí možnosti tisku aktuální objednávky.    Alt+T"
        '
        'tsbPrintItem
        '
        Me.tsbPrintItem.Image = My.Resources.Resources.form_plus_16
        Me.tsbPrintItem.Name = "tsbPrintItem"
        Me.tsbPrintItem.Size = New System.Drawing.Size(203, 22)
        Me.tsbPrintItem.Text = "Zařadit do &tiskové fronty"
        Me.tsbPrintItem.ToolTipText = "Otevře formulář pro zařazení položky do tiskové fronty. Formulář bude předvyplněn" &
    " doručovací adresou.   Alt+T+T"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSelectCustomer, Me.tsbRemoveCustomer, Me.tsbChangeAddress, Me.tsbCopyAddress})
        Me.ToolStripButton1.Image = My.Resources.Resources.customer_16
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(89, 22)
        Me.ToolStripButton1.Text = "&Dodavatel"
        Me.ToolStripButton1.ToolTipText = "Zobrazí možné akce s adresou a kontaktními údaji dodavatele.    Alt+Z"
        '
        'tsbSelectCustomer
        '
        Me.tsbSelectCustomer.Image = My.Resources.Resources.address_book_open_16
        Me.tsbSelectCustomer.Name = "tsbSelectCustomer"
        Me.tsbSelectCustomer.Size = New System.Drawing.Size(178, 22)
        Me.tsbSelectCustomer.Text = "Vybrat z &adresáře"
        Me.tsbSelectCustomer.ToolTipText = "Vybere adresu a kontaktní údaje dodavatele z adresáře.    Alt+Z+A"
        '
        'tsbRemoveCustomer
        '
        Me.tsbRemoveCustomer.Image = My.Resources.Resources.customer_minus_16
        Me.tsbRemoveCustomer.Name = "tsbRemoveCustomer"
        Me.tsbRemoveCustomer.Size = New System.Drawing.Size(178, 22)
        Me.tsbRemoveCustomer.Text = "Odebr&at dodavatele"
        Me.tsbRemoveCustomer.ToolTipText = "Odebere dodavatele z objednávky a vymaže jeho adresu a kontaktní údaje.   Alt+Z+A" &
    ""
        '
        'tsbChangeAddress
        '
        Me.tsbChangeAddress.Image = My.Resources.Resources.address_book_pencil_16
        Me.tsbChangeAddress.Name = "tsbChangeAddress"
        Me.tsbChangeAddress.Size = New System.Drawing.Size(178, 22)
        Me.tsbChangeAddress.Text = "&Upravit adresu"
        Me.tsbChangeAddress.ToolTipText = "Uvolní kolonky pro změnu fakturační a doručovací adresy. Vazba objednávky na doda" &
    "vatele v adresáži zůstane zachována.    Alt+Z+U" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'tsbCopyAddress
        '
        Me.tsbCopyAddress.Image = My.Resources.Resources.copy_address_16
        Me.tsbCopyAddress.Name = "tsbCopyAddress"
        Me.tsbCopyAddress.Size = New System.Drawing.Size(178, 22)
        Me.tsbCopyAddress.Text = "&Kopírovat adresu"
        Me.tsbCopyAddress.ToolTipText = "Zkopíruje položky fakturační adresy do doručovací nebo naopak dle aktuálně zobraze" &
    "né záložky adresa.    Alt+Z+K"
        '
        'tsbHistory
        '
        Me.tsbHistory.Image = My.Resources.Resources.history_16
        Me.tsbHistory.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHistory.Name = "tsbHistory"
        Me.tsbHistory.Size = New System.Drawing.Size(68, 22)
        Me.tsbHistory.Text = "&Historie"
        Me.tsbHistory.ToolTipText = "Zobrazí historii objednávky.    Alt+H"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(14, 106)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(57, 13)
        Me.Label22.TabIndex = 110
        Me.Label22.Text = "Poznámka"
        '
        'txtNote
        '
        Me.txtNote.AcceptsReturn = True
        Me.txtNote.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Note", True))
        Me.txtNote.Location = New System.Drawing.Point(12, 122)
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNote.Size = New System.Drawing.Size(215, 116)
        Me.txtNote.TabIndex = 15
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(23, 84)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(56, 13)
        Me.Label20.TabIndex = 106
        Me.Label20.Text = "Vytvořeno"
        '
        'dtpCreateDate
        '
        Me.dtpCreateDate.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource, "Date", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "d"))
        Me.dtpCreateDate.Location = New System.Drawing.Point(83, 81)
        Me.dtpCreateDate.Name = "dtpCreateDate"
        Me.dtpCreateDate.Size = New System.Drawing.Size(137, 20)
        Me.dtpCreateDate.TabIndex = 14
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
        Me.InvAddressPanel.TabIndex = 2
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
        Me.PostAddressPanel.TabIndex = 3
        '
        'tsOutgoing
        '
        Me.tsOutgoing.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAdd, Me.tsbEdit, Me.tsbRemove, Me.lblCount, Me.lblPriceHeader})
        Me.tsOutgoing.Location = New System.Drawing.Point(0, 0)
        Me.tsOutgoing.Name = "tsOutgoing"
        Me.tsOutgoing.Size = New System.Drawing.Size(510, 25)
        Me.tsOutgoing.TabIndex = 120
        '
        'tsbAdd
        '
        Me.tsbAdd.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddExisting})
        Me.tsbAdd.Image = My.Resources.Resources.add_16x16
        Me.tsbAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAdd.Name = "tsbAdd"
        Me.tsbAdd.Size = New System.Drawing.Size(70, 22)
        Me.tsbAdd.Text = "&Přidat"
        '
        'tsbAddExisting
        '
        Me.tsbAddExisting.Name = "tsbAddExisting"
        Me.tsbAddExisting.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tsbAddExisting.Size = New System.Drawing.Size(213, 22)
        Me.tsbAddExisting.Text = "Existující reklamaci"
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
        'lblCount
        '
        Me.lblCount.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblCount.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblCount.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(53, 22)
        Me.lblCount.Text = "lblCount"
        '
        'lblPriceHeader
        '
        Me.lblPriceHeader.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblPriceHeader.Name = "lblPriceHeader"
        Me.lblPriceHeader.Size = New System.Drawing.Size(136, 22)
        Me.lblPriceHeader.Text = "Celkový počet reklamací"
        '
        'ItemBGV
        '
        Me.ItemBGV.AllowUserToAddRows = False
        Me.ItemBGV.AllowUserToDeleteRows = False
        Me.ItemBGV.AllowUserToOrderColumns = True
        Me.ItemBGV.AllowUserToResizeRows = False
        Me.ItemBGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.ItemBGV.Size = New System.Drawing.Size(510, 133)
        Me.ItemBGV.TabIndex = 119
        Me.ItemBGV.UseSort = True
        Me.ItemBGV.ViewName = "servis_dealer_sum"
        Me.ItemBGV.ViewProvider = Nothing
        '
        'ParcelButton
        '
        Me.ParcelButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddParcelButton, Me.AddBarcodeButton, Me.ToolStripSeparator2, Me.ShowPackageButton})
        Me.ParcelButton.Image = My.Resources.Resources.box
        Me.ParcelButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ParcelButton.Name = "ParcelButton"
        Me.ParcelButton.Size = New System.Drawing.Size(72, 22)
        Me.ParcelButton.Text = "Zásil&ky"
        Me.ParcelButton.ToolTipText = "Zobrazí možné akce se zásilkami spojenými s touto objednávkou. (Alt+K)"
        '
        'AddParcelButton
        '
        Me.AddParcelButton.Image = My.Resources.Resources.box_plus_16
        Me.AddParcelButton.Name = "AddParcelButton"
        Me.AddParcelButton.Size = New System.Drawing.Size(180, 22)
        Me.AddParcelButton.Text = "&Přidat zásilku"
        Me.AddParcelButton.ToolTipText = "Zobrazí okno pro přidání nové zásilky k této objednávce. (Alt+K+P)"
        '
        'AddBarcodeButton
        '
        Me.AddBarcodeButton.Image = My.Resources.Resources.barcode_plus_16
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
        Me.ShowPackageButton.Image = My.Resources.Resources.box_arrow
        Me.ShowPackageButton.Name = "ShowPackageButton"
        Me.ShowPackageButton.Size = New System.Drawing.Size(180, 22)
        Me.ShowPackageButton.Text = "Z&obrazit zásilky"
        Me.ShowPackageButton.ToolTipText = "Zobrazí všechny zásilky spjaté s touto objednávkou. (Alt+K+O)"
        '
        'DealerBulkForm
        '
        Me.ClientSize = New System.Drawing.Size(510, 412)
        Me.Controls.Add(Me.SplitContainer1)
        Me.DataSource = GetType(Ralvaro.Model.ServisDealerBulkBase)
        Me.MinimumSize = New System.Drawing.Size(526, 400)
        Me.Name = "DealerBulkForm"
        Me.Text = "Hromadná reklamace u dodavatele"
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.pnlState.ResumeLayout(False)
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

    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents tsMain As ToolStrip
    Friend WithEvents tsbOK As ToolStripButton
    Friend WithEvents tsbCancel As ToolStripButton
    Friend WithEvents Label22 As Label
    Friend WithEvents txtNote As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents dtpCreateDate As DateTimePicker
    Friend WithEvents Label14 As Label
    Friend WithEvents txtPhone As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents txtEmail As TextBox
    Friend WithEvents tcAddress As TabControl
    Friend WithEvents tpInvAddress As TabPage
    Friend WithEvents tpPostAddress As TabPage
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents tsbHistory As ToolStripButton
    Friend WithEvents Label28 As Label
    Friend WithEvents txtIdentifier As TextBox
    Friend WithEvents tsbPrint As ToolStripDropDownButton
    Friend WithEvents tsbPrintItem As ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As ToolStripDropDownButton
    Friend WithEvents tsbSelectCustomer As ToolStripMenuItem
    Friend WithEvents tsbChangeAddress As ToolStripMenuItem
    Friend WithEvents tsbCopyAddress As ToolStripMenuItem
    Friend WithEvents tsOutgoing As ToolStrip
    Friend WithEvents tsbEdit As ToolStripButton
    Friend WithEvents tsbRemove As ToolStripButton
    Friend WithEvents lblCount As ToolStripLabel
    Friend WithEvents lblPriceHeader As ToolStripLabel
    Friend WithEvents ItemBGV As BasicGridView
    Friend WithEvents tsbRemoveCustomer As ToolStripMenuItem
    Friend WithEvents cmdState As Button
    Friend WithEvents Label15 As Label
    Friend WithEvents pnlState As Panel
    Friend WithEvents lblState As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents tsbAdd As ToolStripSplitButton
    Friend WithEvents tsbAddExisting As ToolStripMenuItem
    Friend WithEvents PostAddressPanel As Ralvaro.App.Desktop.Controls.AddressPanel
    Friend WithEvents InvAddressPanel As Ralvaro.App.Desktop.Controls.AddressPanel
    Friend WithEvents ParcelButton As ToolStripDropDownButton
    Friend WithEvents AddParcelButton As ToolStripMenuItem
    Friend WithEvents AddBarcodeButton As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ShowPackageButton As ToolStripMenuItem
End Class
End Namespace
