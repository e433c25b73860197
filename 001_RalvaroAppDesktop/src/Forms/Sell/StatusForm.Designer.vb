Namespace Forms.Sell
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StatusForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StatusForm))
        Me.TitleTextBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.FinalCheckBox = New System.Windows.Forms.CheckBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.OutOfStockCheckBox = New System.Windows.Forms.CheckBox()
        Me.PaymentAllowCheckBox = New System.Windows.Forms.CheckBox()
        Me.ImportAllowCheckBox = New System.Windows.Forms.CheckBox()
        Me.SentCheckBox = New System.Windows.Forms.CheckBox()
        Me.ChangeStateCheckBox = New System.Windows.Forms.CheckBox()
        Me.ReadyToSendCheckBox = New System.Windows.Forms.CheckBox()
        Me.ConfirmedCheckBox = New System.Windows.Forms.CheckBox()
        Me.ChooseColorButton = New System.Windows.Forms.Button()
        Me.ColorPanel = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.OrderStateNextComboBox = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TitleTextBox
        '
        Me.TitleTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitleTextBox.Location = New System.Drawing.Point(59, 27)
        Me.TitleTextBox.MaxLength = 20
        Me.TitleTextBox.Name = "TitleTextBox"
        Me.TitleTextBox.Size = New System.Drawing.Size(145, 20)
        Me.TitleTextBox.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Název:"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(216, 25)
        Me.ToolStrip1.TabIndex = 8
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
        'FinalCheckBox
        '
        Me.FinalCheckBox.AutoSize = True
        Me.FinalCheckBox.Location = New System.Drawing.Point(8, 19)
        Me.FinalCheckBox.Name = "FinalCheckBox"
        Me.FinalCheckBox.Size = New System.Drawing.Size(132, 17)
        Me.FinalCheckBox.TabIndex = 0
        Me.FinalCheckBox.Text = "Tento stav je koncový"
        Me.ToolTip.SetToolTip(Me.FinalCheckBox, "Předpokládá se, že s objednávkou se nebude již dále pracovat. Koncové stavy jsou ty" &
        "picky ""Vyřízena"" nebo ""Stornována"".")
        Me.FinalCheckBox.UseVisualStyleBackColor = True
        '
        'ToolTip
        '
        Me.ToolTip.IsBalloon = True
        '
        'OutOfStockCheckBox
        '
        Me.OutOfStockCheckBox.AutoSize = True
        Me.OutOfStockCheckBox.Location = New System.Drawing.Point(8, 88)
        Me.OutOfStockCheckBox.Name = "OutOfStockCheckBox"
        Me.OutOfStockCheckBox.Size = New System.Drawing.Size(139, 17)
        Me.OutOfStockCheckBox.TabIndex = 3
        Me.OutOfStockCheckBox.Text = "Zboží bylo vyskladněno"
        Me.ToolTip.SetToolTip(Me.OutOfStockCheckBox, resources.GetString("OutOfStockCheckBox.ToolTip"))
        Me.OutOfStockCheckBox.UseVisualStyleBackColor = True
        '
        'PaymentAllowCheckBox
        '
        Me.PaymentAllowCheckBox.AutoSize = True
        Me.PaymentAllowCheckBox.Location = New System.Drawing.Point(8, 42)
        Me.PaymentAllowCheckBox.Name = "PaymentAllowCheckBox"
        Me.PaymentAllowCheckBox.Size = New System.Drawing.Size(123, 17)
        Me.PaymentAllowCheckBox.TabIndex = 1
        Me.PaymentAllowCheckBox.Text = "Povolit příjem plateb"
        Me.ToolTip.SetToolTip(Me.PaymentAllowCheckBox, "K objednávkách s tímto stavem je možné automaticky připárovat bankovní platby neb" &
        "o" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "platby přes PayU. Stavy s povoleným příjmem plateb jsou typicky ""Přijat" &
        "a"" a ""K odeslání"".")
        Me.PaymentAllowCheckBox.UseVisualStyleBackColor = True
        '
        'ImportAllowCheckBox
        '
        Me.ImportAllowCheckBox.AutoSize = True
        Me.ImportAllowCheckBox.Location = New System.Drawing.Point(8, 19)
        Me.ImportAllowCheckBox.Name = "ImportAllowCheckBox"
        Me.ImportAllowCheckBox.Size = New System.Drawing.Size(167, 17)
        Me.ImportAllowCheckBox.TabIndex = 0
        Me.ImportAllowCheckBox.Text = "Povolit import dalších položek"
        Me.ToolTip.SetToolTip(Me.ImportAllowCheckBox, resources.GetString("ImportAllowCheckBox.ToolTip"))
        Me.ImportAllowCheckBox.UseVisualStyleBackColor = True
        '
        'SentCheckBox
        '
        Me.SentCheckBox.AutoSize = True
        Me.SentCheckBox.Location = New System.Drawing.Point(8, 65)
        Me.SentCheckBox.Name = "SentCheckBox"
        Me.SentCheckBox.Size = New System.Drawing.Size(122, 17)
        Me.SentCheckBox.TabIndex = 2
        Me.SentCheckBox.Text = "Zboží bylo odesláno"
        Me.ToolTip.SetToolTip(Me.SentCheckBox, "Zboží z objednávky se již nenachází na skladě, bylo odesláno nebo vyzvednuto" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "zákazníkem. Tìmito stavy jsou typicky ""Odeslána"", ""Vyřízena"" a ""Stornována"".")
        Me.SentCheckBox.UseVisualStyleBackColor = True
        '
        'ChangeStateCheckBox
        '
        Me.ChangeStateCheckBox.AutoSize = True
        Me.ChangeStateCheckBox.Location = New System.Drawing.Point(8, 65)
        Me.ChangeStateCheckBox.Name = "ChangeStateCheckBox"
        Me.ChangeStateCheckBox.Size = New System.Drawing.Size(164, 17)
        Me.ChangeStateCheckBox.TabIndex = 2
        Me.ChangeStateCheckBox.Text = "Po zaplacení přejít do stavu:"
        Me.ToolTip.SetToolTip(Me.ChangeStateCheckBox, resources.GetString("ChangeStateCheckBox.ToolTip"))
        Me.ChangeStateCheckBox.UseVisualStyleBackColor = True
        '
        'ReadyToSendCheckBox
        '
        Me.ReadyToSendCheckBox.AutoSize = True
        Me.ReadyToSendCheckBox.Location = New System.Drawing.Point(8, 42)
        Me.ReadyToSendCheckBox.Name = "ReadyToSendCheckBox"
        Me.ReadyToSendCheckBox.Size = New System.Drawing.Size(172, 17)
        Me.ReadyToSendCheckBox.TabIndex = 1
        Me.ReadyToSendCheckBox.Text = "Zboží je připraveno k odeslání"
        Me.ToolTip.SetToolTip(Me.ReadyToSendCheckBox, "Zboží z objednávky se stále nachází na skladě, ale je již připraveno" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "k expedici. Tímto s" &
        "tavem je typicky pouze stav ""K odeslání""." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.ReadyToSendCheckBox.UseVisualStyleBackColor = True
        '
        'ConfirmedCheckBox
        '
        Me.ConfirmedCheckBox.AutoSize = True
        Me.ConfirmedCheckBox.Location = New System.Drawing.Point(8, 111)
        Me.ConfirmedCheckBox.Name = "ConfirmedCheckBox"
        Me.ConfirmedCheckBox.Size = New System.Drawing.Size(145, 17)
        Me.ConfirmedCheckBox.TabIndex = 4
        Me.ConfirmedCheckBox.Text = "Objednávka je potvrzena"
        Me.ToolTip.SetToolTip(Me.ConfirmedCheckBox, "Zákazník potvrdil že má o objednané zboží zájem. Pokud zboží" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "není skladem, označí s" &
        "e jako zboží k objednání u dodavatele.")
        Me.ConfirmedCheckBox.UseVisualStyleBackColor = True
        '
        'ChooseColorButton
        '
        Me.ChooseColorButton.Location = New System.Drawing.Point(85, 320)
        Me.ChooseColorButton.Name = "ChooseColorButton"
        Me.ChooseColorButton.Size = New System.Drawing.Size(109, 23)
        Me.ChooseColorButton.TabIndex = 3
        Me.ChooseColorButton.Text = "Vybrat"
        Me.ChooseColorButton.UseVisualStyleBackColor = True
        '
        'ColorPanel
        '
        Me.ColorPanel.BackColor = System.Drawing.Color.Black
        Me.ColorPanel.Location = New System.Drawing.Point(64, 325)
        Me.ColorPanel.Name = "ColorPanel"
        Me.ColorPanel.Size = New System.Drawing.Size(14, 14)
        Me.ColorPanel.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 325)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Barva:"
        '
        'OrderStateNextComboBox
        '
        Me.OrderStateNextComboBox.DisplayMember = "Value"
        Me.OrderStateNextComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.OrderStateNextComboBox.FormattingEnabled = True
        Me.OrderStateNextComboBox.Location = New System.Drawing.Point(50, 88)
        Me.OrderStateNextComboBox.Name = "OrderStateNextComboBox"
        Me.OrderStateNextComboBox.Size = New System.Drawing.Size(132, 21)
        Me.OrderStateNextComboBox.TabIndex = 3
        Me.OrderStateNextComboBox.ValueMember = "Id"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.ConfirmedCheckBox)
        Me.GroupBox1.Controls.Add(Me.FinalCheckBox)
        Me.GroupBox1.Controls.Add(Me.OutOfStockCheckBox)
        Me.GroupBox1.Controls.Add(Me.ReadyToSendCheckBox)
        Me.GroupBox1.Controls.Add(Me.SentCheckBox)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 53)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(192, 136)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Skladové parametry"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.ImportAllowCheckBox)
        Me.GroupBox2.Controls.Add(Me.PaymentAllowCheckBox)
        Me.GroupBox2.Controls.Add(Me.OrderStateNextComboBox)
        Me.GroupBox2.Controls.Add(Me.ChangeStateCheckBox)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 195)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(192, 119)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Synchronizaèní parametry"
        '
        'StatusForm
        '
        Me.ClientSize = New System.Drawing.Size(216, 352)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ColorPanel)
        Me.Controls.Add(Me.ChooseColorButton)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TitleTextBox)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "StatusForm"
        Me.Text = "Stav objednávky"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents TitleTextBox As System.Windows.Forms.TextBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Private WithEvents tsbOK As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Private WithEvents FinalCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents ToolTip As System.Windows.Forms.ToolTip
    Private WithEvents ChooseColorButton As System.Windows.Forms.Button
    Private WithEvents ColorPanel As System.Windows.Forms.Panel
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents PaymentAllowCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents ImportAllowCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents SentCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents ChangeStateCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents OrderStateNextComboBox As System.Windows.Forms.ComboBox
    Private WithEvents OutOfStockCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents ReadyToSendCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents ConfirmedCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
End Namespace
