Namespace Forms.Shop
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShopForm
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
        Me.miniToolStrip = New System.Windows.Forms.ToolStrip()
        Me.AddConfigurationButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.AddNewConfigurationButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddExistingConfigurationButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditConfigurationButton = New System.Windows.Forms.ToolStripButton()
        Me.RemoveConfigurationButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.InitialiseButton = New System.Windows.Forms.ToolStripButton()
        Me.tsOutgoing = New System.Windows.Forms.ToolStrip()
        Me.SynchroniseLink = New System.Windows.Forms.LinkLabel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.OrderVariabComboBox = New System.Windows.Forms.ComboBox()
        Me.OptionLink = New System.Windows.Forms.LinkLabel()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.LanguageComboBox = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.OrderPaymentLink = New System.Windows.Forms.LinkLabel()
        Me.OrderDeliveryLink = New System.Windows.Forms.LinkLabel()
        Me.OrderStatusLink = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SecretTextBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DomainTextBox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TitleTextBox = New System.Windows.Forms.TextBox()
        Me.ToolStrip1.SuspendLayout()
        Me.tsOutgoing.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'miniToolStrip
        '
        Me.miniToolStrip.AccessibleRole = System.Windows.Forms.AccessibleRole.ButtonDropDown
        Me.miniToolStrip.AutoSize = False
        Me.miniToolStrip.CanOverflow = False
        Me.miniToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.miniToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.miniToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.miniToolStrip.Name = "miniToolStrip"
        Me.miniToolStrip.Size = New System.Drawing.Size(521, 25)
        Me.miniToolStrip.TabIndex = 126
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
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel, Me.ToolStripSeparator1, Me.InitialiseButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(344, 25)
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
        'InitialiseButton
        '
        Me.InitialiseButton.Image = My.Resources.Resources.refresh_16
        Me.InitialiseButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.InitialiseButton.Name = "InitialiseButton"
        Me.InitialiseButton.Size = New System.Drawing.Size(89, 22)
        Me.InitialiseButton.Text = "Inicializovat"
        '
        'tsOutgoing
        '
        Me.tsOutgoing.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddConfigurationButton, Me.EditConfigurationButton, Me.RemoveConfigurationButton})
        Me.tsOutgoing.Location = New System.Drawing.Point(0, 0)
        Me.tsOutgoing.Name = "tsOutgoing"
        Me.tsOutgoing.Size = New System.Drawing.Size(521, 25)
        Me.tsOutgoing.TabIndex = 126
        '
        'SynchroniseLink
        '
        Me.SynchroniseLink.AutoSize = True
        Me.SynchroniseLink.Location = New System.Drawing.Point(13, 49)
        Me.SynchroniseLink.Name = "SynchroniseLink"
        Me.SynchroniseLink.Size = New System.Drawing.Size(137, 13)
        Me.SynchroniseLink.TabIndex = 1
        Me.SynchroniseLink.TabStop = True
        Me.SynchroniseLink.Text = "Nastavení synchronizace..."
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(13, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(155, 13)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "Variabilní symbol vyplňovat dle:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.SynchroniseLink)
        Me.GroupBox1.Controls.Add(Me.OrderVariabComboBox)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.OptionLink)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(12, 277)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(320, 93)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Synchronizace dat"
        '
        'OrderVariabComboBox
        '
        Me.OrderVariabComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OrderVariabComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.OrderVariabComboBox.FormattingEnabled = True
        Me.OrderVariabComboBox.Items.AddRange(New Object() {"ID objednávky v OpenCart", "ID objednávky v Ralvaro"})
        Me.OrderVariabComboBox.Location = New System.Drawing.Point(174, 22)
        Me.OrderVariabComboBox.Name = "OrderVariabComboBox"
        Me.OrderVariabComboBox.Size = New System.Drawing.Size(133, 21)
        Me.OrderVariabComboBox.TabIndex = 0
        '
        'OptionLink
        '
        Me.OptionLink.AutoSize = True
        Me.OptionLink.Location = New System.Drawing.Point(13, 67)
        Me.OptionLink.Name = "OptionLink"
        Me.OptionLink.Size = New System.Drawing.Size(129, 13)
        Me.OptionLink.TabIndex = 2
        Me.OptionLink.TabStop = True
        Me.OptionLink.Text = "Mapování variant zboží..."
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.LanguageComboBox)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.OrderPaymentLink)
        Me.GroupBox5.Controls.Add(Me.OrderDeliveryLink)
        Me.GroupBox5.Controls.Add(Me.OrderStatusLink)
        Me.GroupBox5.Enabled = False
        Me.GroupBox5.Location = New System.Drawing.Point(12, 147)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(8)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(10)
        Me.GroupBox5.Size = New System.Drawing.Size(320, 119)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Nastavení internetového obchodu"
        '
        'LanguageComboBox
        '
        Me.LanguageComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LanguageComboBox.DisplayMember = "Title"
        Me.LanguageComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LanguageComboBox.FormattingEnabled = True
        Me.LanguageComboBox.Location = New System.Drawing.Point(174, 23)
        Me.LanguageComboBox.Name = "LanguageComboBox"
        Me.LanguageComboBox.Size = New System.Drawing.Size(133, 21)
        Me.LanguageComboBox.TabIndex = 0
        Me.LanguageComboBox.ValueMember = "Id"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Výchozí jazyk:"
        '
        'OrderPaymentLink
        '
        Me.OrderPaymentLink.AutoSize = True
        Me.OrderPaymentLink.Location = New System.Drawing.Point(13, 89)
        Me.OrderPaymentLink.Name = "OrderPaymentLink"
        Me.OrderPaymentLink.Size = New System.Drawing.Size(139, 13)
        Me.OrderPaymentLink.TabIndex = 3
        Me.OrderPaymentLink.TabStop = True
        Me.OrderPaymentLink.Text = "Mapování způsobů platby..."
        '
        'OrderDeliveryLink
        '
        Me.OrderDeliveryLink.AutoSize = True
        Me.OrderDeliveryLink.Location = New System.Drawing.Point(13, 71)
        Me.OrderDeliveryLink.Name = "OrderDeliveryLink"
        Me.OrderDeliveryLink.Size = New System.Drawing.Size(149, 13)
        Me.OrderDeliveryLink.TabIndex = 2
        Me.OrderDeliveryLink.TabStop = True
        Me.OrderDeliveryLink.Text = "Mapování způsobů dopravy..."
        '
        'OrderStatusLink
        '
        Me.OrderStatusLink.AutoSize = True
        Me.OrderStatusLink.Location = New System.Drawing.Point(13, 53)
        Me.OrderStatusLink.Name = "OrderStatusLink"
        Me.OrderStatusLink.Size = New System.Drawing.Size(153, 13)
        Me.OrderStatusLink.TabIndex = 1
        Me.OrderStatusLink.TabStop = True
        Me.OrderStatusLink.Text = "Mapování stavů objednávek..."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(25, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 96
        Me.Label2.Text = "Heslo"
        '
        'SecretTextBox
        '
        Me.SecretTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecretTextBox.Location = New System.Drawing.Point(65, 68)
        Me.SecretTextBox.MaxLength = 255
        Me.SecretTextBox.Name = "SecretTextBox"
        Me.SecretTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.SecretTextBox.Size = New System.Drawing.Size(267, 20)
        Me.SecretTextBox.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 95
        Me.Label1.Text = "Doména"
        '
        'DomainTextBox
        '
        Me.DomainTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DomainTextBox.Location = New System.Drawing.Point(65, 48)
        Me.DomainTextBox.MaxLength = 255
        Me.DomainTextBox.Name = "DomainTextBox"
        Me.DomainTextBox.Size = New System.Drawing.Size(267, 20)
        Me.DomainTextBox.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Location = New System.Drawing.Point(15, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(317, 46)
        Me.Label3.TabIndex = 97
        Me.Label3.Text = "Napojení programu Ralvaro vyžaduje OpenCart verze 2.3.0 nebo novější s nainstalovan" & _
            "ým rozšířením REST Admin API. Napojení je stále ve vývoji a nová funkčnost bude " & _
            "nadále přidávána."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(21, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 101
        Me.Label4.Text = "Název"
        '
        'TitleTextBox
        '
        Me.TitleTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitleTextBox.Location = New System.Drawing.Point(65, 28)
        Me.TitleTextBox.MaxLength = 255
        Me.TitleTextBox.Name = "TitleTextBox"
        Me.TitleTextBox.Size = New System.Drawing.Size(267, 20)
        Me.TitleTextBox.TabIndex = 0
        '
        'OpenCartForm
        '
        Me.ClientSize = New System.Drawing.Size(344, 382)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TitleTextBox)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.SecretTextBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DomainTextBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(296, 410)
        Me.Name = "OpenCartForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Internetový obchod na platformě OpenCart"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.tsOutgoing.ResumeLayout(False)
        Me.tsOutgoing.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents miniToolStrip As System.Windows.Forms.ToolStrip
    Private WithEvents AddConfigurationButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents AddNewConfigurationButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddExistingConfigurationButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents EditConfigurationButton As System.Windows.Forms.ToolStripButton
    Private WithEvents RemoveConfigurationButton As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Private WithEvents tsbOK As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Private WithEvents tsOutgoing As System.Windows.Forms.ToolStrip
    Friend WithEvents SynchroniseLink As System.Windows.Forms.LinkLabel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents OrderVariabComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents OptionLink As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents LanguageComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents OrderPaymentLink As System.Windows.Forms.LinkLabel
    Friend WithEvents OrderDeliveryLink As System.Windows.Forms.LinkLabel
    Friend WithEvents OrderStatusLink As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents SecretTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents DomainTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InitialiseButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents TitleTextBox As System.Windows.Forms.TextBox
End Class
End Namespace
