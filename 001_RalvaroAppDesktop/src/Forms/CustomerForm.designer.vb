Imports Ralvaro.App.Desktop.Controls
Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomerForm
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
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtDic = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtIco = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtPhone2 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtPhone1 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.tcAddress = New System.Windows.Forms.TabControl()
        Me.tpInvAddress = New System.Windows.Forms.TabPage()
        Me.InvAddressPanel = New Ralvaro.App.Desktop.Controls.AddressPanel()
        Me.tpPostAddress = New System.Windows.Forms.TabPage()
        Me.PostAddressPanel = New Ralvaro.App.Desktop.Controls.AddressPanel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbCopy = New System.Windows.Forms.ToolStripButton()
        Me.ParcelButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ParcelCreateButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ParcelModifyButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ScoreDropDownButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.PositiveScoreMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NeutralScoreMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NegativeScoreMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SellButton = New System.Windows.Forms.ToolStripButton()
        Me.tcAddress.SuspendLayout()
        Me.tpInvAddress.SuspendLayout()
        Me.tpPostAddress.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(50, 276)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(25, 13)
        Me.Label17.TabIndex = 65
        Me.Label17.Text = "DIČ"
        '
        'txtDic
        '
        Me.txtDic.Location = New System.Drawing.Point(81, 273)
        Me.txtDic.MaxLength = 20
        Me.txtDic.Name = "txtDic"
        Me.txtDic.Size = New System.Drawing.Size(174, 20)
        Me.txtDic.TabIndex = 102
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(50, 256)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(25, 13)
        Me.Label16.TabIndex = 63
        Me.Label16.Text = "IČO"
        '
        'txtIco
        '
        Me.txtIco.Location = New System.Drawing.Point(81, 253)
        Me.txtIco.MaxLength = 20
        Me.txtIco.Name = "txtIco"
        Me.txtIco.Size = New System.Drawing.Size(174, 20)
        Me.txtIco.TabIndex = 100
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(23, 230)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 13)
        Me.Label15.TabIndex = 60
        Me.Label15.Text = "Telefon 2"
        '
        'txtPhone2
        '
        Me.txtPhone2.Location = New System.Drawing.Point(81, 227)
        Me.txtPhone2.MaxLength = 20
        Me.txtPhone2.Name = "txtPhone2"
        Me.txtPhone2.Size = New System.Drawing.Size(174, 20)
        Me.txtPhone2.TabIndex = 52
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(23, 210)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(52, 13)
        Me.Label14.TabIndex = 58
        Me.Label14.Text = "Telefon 1"
        '
        'txtPhone1
        '
        Me.txtPhone1.Location = New System.Drawing.Point(81, 207)
        Me.txtPhone1.MaxLength = 20
        Me.txtPhone1.Name = "txtPhone1"
        Me.txtPhone1.Size = New System.Drawing.Size(174, 20)
        Me.txtPhone1.TabIndex = 51
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(40, 190)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 13)
        Me.Label13.TabIndex = 56
        Me.Label13.Text = "E-mail"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(81, 187)
        Me.txtEmail.MaxLength = 50
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(174, 20)
        Me.txtEmail.TabIndex = 50
        '
        'tcAddress
        '
        Me.tcAddress.Controls.Add(Me.tpInvAddress)
        Me.tcAddress.Controls.Add(Me.tpPostAddress)
        Me.tcAddress.Location = New System.Drawing.Point(0, 25)
        Me.tcAddress.Name = "tcAddress"
        Me.tcAddress.SelectedIndex = 0
        Me.tcAddress.Size = New System.Drawing.Size(265, 160)
        Me.tcAddress.TabIndex = 1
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
        Me.PostAddressPanel.TabIndex = 1
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel, Me.ToolStripSeparator1, Me.tsbCopy, Me.ParcelButton, Me.SellButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(264, 25)
        Me.ToolStrip1.TabIndex = 66
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbOK
        '
        Me.tsbOK.Image = My.Resources.Resources.ok_16
        Me.tsbOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOK.Name = "tsbOK"
        Me.tsbOK.Size = New System.Drawing.Size(43, 22)
        Me.tsbOK.Text = "OK"
        Me.tsbOK.ToolTipText = "Uložení zákazníka.    Enter"
        '
        'tsbCancel
        '
        Me.tsbCancel.Image = My.Resources.Resources.cancel_16
        Me.tsbCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancel.Name = "tsbCancel"
        Me.tsbCancel.Size = New System.Drawing.Size(57, 22)
        Me.tsbCancel.Text = "Zrušit"
        Me.tsbCancel.ToolTipText = "Zrušení změn na kartě zákazníka.    Esc"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbCopy
        '
        Me.tsbCopy.Enabled = False
        Me.tsbCopy.Image = My.Resources.Resources.copy_address_16
        Me.tsbCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCopy.Name = "tsbCopy"
        Me.tsbCopy.Size = New System.Drawing.Size(78, 22)
        Me.tsbCopy.Text = "K&opírovat"
        Me.tsbCopy.ToolTipText = "Zkopíruje fakturační adresu do doručovací nebo naopak, dle aktuálně zobrazené zál" & _
            "ožky.    Alt+O"
        '
        'ParcelButton
        '
        Me.ParcelButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ParcelCreateButton, Me.ToolStripSeparator3, Me.ParcelModifyButton})
        Me.ParcelButton.Image = My.Resources.Resources.box
        Me.ParcelButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ParcelButton.Name = "ParcelButton"
        Me.ParcelButton.Size = New System.Drawing.Size(72, 20)
        Me.ParcelButton.Text = "Zásil&ky"
        Me.ParcelButton.ToolTipText = "Zobrazí možné akce se zásilkami spojenými s touto objednávkou. (Alt+K)"
        '
        'ParcelCreateButton
        '
        Me.ParcelCreateButton.Image = My.Resources.Resources.box_plus_16
        Me.ParcelCreateButton.Name = "ParcelCreateButton"
        Me.ParcelCreateButton.Size = New System.Drawing.Size(180, 22)
        Me.ParcelCreateButton.Text = "&Přidat zásilku"
        Me.ParcelCreateButton.ToolTipText = "Zobrazí okno pro přidání nové zásilky k této objednávce. (Alt+K+P)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(177, 6)
        '
        'ParcelModifyButton
        '
        Me.ParcelModifyButton.Image = My.Resources.Resources.box_arrow
        Me.ParcelModifyButton.Name = "ParcelModifyButton"
        Me.ParcelModifyButton.Size = New System.Drawing.Size(180, 22)
        Me.ParcelModifyButton.Text = "Z&obrazit zásilky"
        Me.ParcelModifyButton.ToolTipText = "Zobrazí všechny zásilky spjaté s touto objednávkou. (Alt+K+O)"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ScoreDropDownButton})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 299)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(264, 22)
        Me.StatusStrip1.TabIndex = 103
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ScoreDropDownButton
        '
        Me.ScoreDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PositiveScoreMenuItem, Me.NeutralScoreMenuItem, Me.NegativeScoreMenuItem})
        Me.ScoreDropDownButton.Image = My.Resources.Resources.bullet_green
        Me.ScoreDropDownButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ScoreDropDownButton.Name = "ScoreDropDownButton"
        Me.ScoreDropDownButton.Size = New System.Drawing.Size(95, 20)
        Me.ScoreDropDownButton.Text = "Hodnocení"
        '
        'PositiveScoreMenuItem
        '
        Me.PositiveScoreMenuItem.Image = My.Resources.Resources.bullet_green
        Me.PositiveScoreMenuItem.Name = "PositiveScoreMenuItem"
        Me.PositiveScoreMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.PositiveScoreMenuItem.Tag = "0"
        Me.PositiveScoreMenuItem.Text = "Pozitivní"
        '
        'NeutralScoreMenuItem
        '
        Me.NeutralScoreMenuItem.Image = My.Resources.Resources.bullet_yellow
        Me.NeutralScoreMenuItem.Name = "NeutralScoreMenuItem"
        Me.NeutralScoreMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.NeutralScoreMenuItem.Tag = "1"
        Me.NeutralScoreMenuItem.Text = "Neutrální"
        '
        'NegativeScoreMenuItem
        '
        Me.NegativeScoreMenuItem.Image = My.Resources.Resources.bullet_red
        Me.NegativeScoreMenuItem.Name = "NegativeScoreMenuItem"
        Me.NegativeScoreMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.NegativeScoreMenuItem.Tag = "2"
        Me.NegativeScoreMenuItem.Text = "Negativní"
        '
        'SellButton
        '
        Me.SellButton.Image = My.Resources.Resources.cart_remove
        Me.SellButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SellButton.Name = "SellButton"
        Me.SellButton.Size = New System.Drawing.Size(90, 20)
        Me.SellButton.Text = "Objednávky"
        Me.SellButton.ToolTipText = "Zobrazit objednávky zákazníka."
        '
        'CustomerForm
        '
        Me.ClientSize = New System.Drawing.Size(264, 321)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtDic)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtIco)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtPhone2)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtPhone1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.tcAddress)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CustomerForm"
        Me.Text = "Zákazník"
        Me.tcAddress.ResumeLayout(False)
        Me.tpInvAddress.ResumeLayout(False)
        Me.tpPostAddress.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtDic As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtIco As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtPhone2 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtPhone1 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents tcAddress As System.Windows.Forms.TabControl
    Friend WithEvents tpInvAddress As System.Windows.Forms.TabPage
    Friend WithEvents tpPostAddress As System.Windows.Forms.TabPage
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents InvAddressPanel As AddressPanel
    Friend WithEvents PostAddressPanel As AddressPanel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Private WithEvents ScoreDropDownButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents PositiveScoreMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NeutralScoreMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NegativeScoreMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParcelButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ParcelCreateButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ParcelModifyButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents SellButton As System.Windows.Forms.ToolStripButton
End Class
End Namespace
