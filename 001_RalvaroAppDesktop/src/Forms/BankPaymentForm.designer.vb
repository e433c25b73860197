Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BankPaymentForm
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
        Me.SellMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvoiceMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemunerationSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbOrderShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbOrderNotPair = New System.Windows.Forms.ToolStripMenuItem()
        Me.TaxInvoiceButton = New System.Windows.Forms.ToolStripButton()
        Me.gbPayment = New System.Windows.Forms.GroupBox()
        Me.SenderBankTextBox = New System.Windows.Forms.TextBox()
        Me.SenderAccountTextBox = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.BankButton = New System.Windows.Forms.Button()
        Me.BankTextBox = New System.Windows.Forms.TextBox()
        Me.AccountTextBox = New System.Windows.Forms.TextBox()
        Me.MessageTextBox = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.VariabTextBox = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.SenderNameTextBox = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.AmountTextBox = New Ralvaro.App.Desktop.Controls.DecimalTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SellGroupBox = New Ralvaro.App.Desktop.Forms.Payment.SellGroupBox()
        Me.InvoiceGroupBox = New Ralvaro.App.Desktop.Forms.Payment.InvoiceGroupBox()
        Me.tsMain.SuspendLayout()
        Me.gbPayment.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel, Me.ToolStripSeparator1, Me.RemunerationButton, Me.TaxInvoiceButton})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(312, 25)
        Me.tsMain.TabIndex = 0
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
        'RemunerationButton
        '
        Me.RemunerationButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SellMenuItem, Me.InvoiceMenuItem, Me.RemunerationSeparator, Me.tsbOrderShow, Me.tsbOrderNotPair})
        Me.RemunerationButton.Image = My.Resources.Resources.money_16x16
        Me.RemunerationButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RemunerationButton.Name = "RemunerationButton"
        Me.RemunerationButton.Size = New System.Drawing.Size(74, 22)
        Me.RemunerationButton.Text = "Ú&hrada"
        '
        'SellMenuItem
        '
        Me.SellMenuItem.Image = My.Resources.Resources.order_16
        Me.SellMenuItem.Name = "SellMenuItem"
        Me.SellMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.SellMenuItem.Text = "&Vybrat objednávku"
        '
        'InvoiceMenuItem
        '
        Me.InvoiceMenuItem.Image = My.Resources.Resources.invoice
        Me.InvoiceMenuItem.Name = "InvoiceMenuItem"
        Me.InvoiceMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.InvoiceMenuItem.Text = "Vybrat faktu&ru"
        '
        'RemunerationSeparator
        '
        Me.RemunerationSeparator.Name = "RemunerationSeparator"
        Me.RemunerationSeparator.Size = New System.Drawing.Size(170, 6)
        '
        'tsbOrderShow
        '
        Me.tsbOrderShow.Image = My.Resources.Resources.edit_16x16
        Me.tsbOrderShow.Name = "tsbOrderShow"
        Me.tsbOrderShow.Size = New System.Drawing.Size(173, 22)
        Me.tsbOrderShow.Text = "Z&obrazit úhradu"
        '
        'tsbOrderNotPair
        '
        Me.tsbOrderNotPair.Image = My.Resources.Resources.link_delete_16
        Me.tsbOrderNotPair.Name = "tsbOrderNotPair"
        Me.tsbOrderNotPair.Size = New System.Drawing.Size(173, 22)
        Me.tsbOrderNotPair.Text = "Od&stranit úhradu"
        '
        'TaxInvoiceButton
        '
        Me.TaxInvoiceButton.Image = My.Resources.Resources.invoice
        Me.TaxInvoiceButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TaxInvoiceButton.Name = "TaxInvoiceButton"
        Me.TaxInvoiceButton.Size = New System.Drawing.Size(106, 22)
        Me.TaxInvoiceButton.Text = "&Daňový doklad"
        '
        'gbPayment
        '
        Me.gbPayment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbPayment.Controls.Add(Me.SenderBankTextBox)
        Me.gbPayment.Controls.Add(Me.SenderAccountTextBox)
        Me.gbPayment.Controls.Add(Me.Label26)
        Me.gbPayment.Controls.Add(Me.BankButton)
        Me.gbPayment.Controls.Add(Me.BankTextBox)
        Me.gbPayment.Controls.Add(Me.AccountTextBox)
        Me.gbPayment.Controls.Add(Me.MessageTextBox)
        Me.gbPayment.Controls.Add(Me.Label4)
        Me.gbPayment.Controls.Add(Me.VariabTextBox)
        Me.gbPayment.Controls.Add(Me.Label23)
        Me.gbPayment.Controls.Add(Me.SenderNameTextBox)
        Me.gbPayment.Controls.Add(Me.Label22)
        Me.gbPayment.Controls.Add(Me.DatePicker)
        Me.gbPayment.Controls.Add(Me.AmountTextBox)
        Me.gbPayment.Controls.Add(Me.Label6)
        Me.gbPayment.Controls.Add(Me.Label7)
        Me.gbPayment.Controls.Add(Me.Label3)
        Me.gbPayment.Controls.Add(Me.Label2)
        Me.gbPayment.Location = New System.Drawing.Point(12, 28)
        Me.gbPayment.Name = "gbPayment"
        Me.gbPayment.Size = New System.Drawing.Size(288, 254)
        Me.gbPayment.TabIndex = 41
        Me.gbPayment.TabStop = False
        Me.gbPayment.Text = "Platba"
        '
        'SenderBankTextBox
        '
        Me.SenderBankTextBox.Location = New System.Drawing.Point(246, 103)
        Me.SenderBankTextBox.MaxLength = 4
        Me.SenderBankTextBox.Name = "SenderBankTextBox"
        Me.SenderBankTextBox.Size = New System.Drawing.Size(36, 20)
        Me.SenderBankTextBox.TabIndex = 8
        '
        'SenderAccountTextBox
        '
        Me.SenderAccountTextBox.Location = New System.Drawing.Point(116, 103)
        Me.SenderAccountTextBox.MaxLength = 20
        Me.SenderAccountTextBox.Name = "SenderAccountTextBox"
        Me.SenderAccountTextBox.Size = New System.Drawing.Size(124, 20)
        Me.SenderAccountTextBox.TabIndex = 7
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(32, 59)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(78, 13)
        Me.Label26.TabIndex = 124
        Me.Label26.Text = "Bankovní účet"
        '
        'BankButton
        '
        Me.BankButton.Location = New System.Drawing.Point(262, 56)
        Me.BankButton.Name = "BankButton"
        Me.BankButton.Size = New System.Drawing.Size(17, 20)
        Me.BankButton.TabIndex = 5
        Me.BankButton.Text = "...&ú"
        Me.BankButton.UseVisualStyleBackColor = True
        '
        'BankTextBox
        '
        Me.BankTextBox.Enabled = False
        Me.BankTextBox.Location = New System.Drawing.Point(223, 56)
        Me.BankTextBox.MaxLength = 4
        Me.BankTextBox.Name = "BankTextBox"
        Me.BankTextBox.Size = New System.Drawing.Size(36, 20)
        Me.BankTextBox.TabIndex = 4
        '
        'AccountTextBox
        '
        Me.AccountTextBox.Enabled = False
        Me.AccountTextBox.Location = New System.Drawing.Point(116, 56)
        Me.AccountTextBox.MaxLength = 20
        Me.AccountTextBox.Name = "AccountTextBox"
        Me.AccountTextBox.Size = New System.Drawing.Size(101, 20)
        Me.AccountTextBox.TabIndex = 3
        '
        'MessageTextBox
        '
        Me.MessageTextBox.AcceptsReturn = True
        Me.MessageTextBox.Location = New System.Drawing.Point(6, 162)
        Me.MessageTextBox.Multiline = True
        Me.MessageTextBox.Name = "MessageTextBox"
        Me.MessageTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.MessageTextBox.Size = New System.Drawing.Size(276, 86)
        Me.MessageTextBox.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(238, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 13)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Kč"
        '
        'VariabTextBox
        '
        Me.VariabTextBox.Location = New System.Drawing.Point(116, 124)
        Me.VariabTextBox.MaxLength = 20
        Me.VariabTextBox.Name = "VariabTextBox"
        Me.VariabTextBox.Size = New System.Drawing.Size(166, 20)
        Me.VariabTextBox.TabIndex = 9
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(6, 146)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(104, 13)
        Me.Label23.TabIndex = 25
        Me.Label23.Text = "Zpráva pro příjemce"
        '
        'SenderNameTextBox
        '
        Me.SenderNameTextBox.Location = New System.Drawing.Point(116, 82)
        Me.SenderNameTextBox.MaxLength = 50
        Me.SenderNameTextBox.Name = "SenderNameTextBox"
        Me.SenderNameTextBox.Size = New System.Drawing.Size(166, 20)
        Me.SenderNameTextBox.TabIndex = 6
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(24, 126)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(86, 13)
        Me.Label22.TabIndex = 24
        Me.Label22.Text = "Variabilní symbol"
        '
        'DatePicker
        '
        Me.DatePicker.Location = New System.Drawing.Point(116, 35)
        Me.DatePicker.Name = "DatePicker"
        Me.DatePicker.Size = New System.Drawing.Size(143, 20)
        Me.DatePicker.TabIndex = 1
        '
        'AmountTextBox
        '
        Me.AmountTextBox.Decimals = 2
        Me.AmountTextBox.Location = New System.Drawing.Point(116, 14)
        Me.AmountTextBox.Name = "AmountTextBox"
        Me.AmountTextBox.Size = New System.Drawing.Size(120, 20)
        Me.AmountTextBox.TabIndex = 0
        Me.AmountTextBox.Text = "0,00"
        Me.AmountTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.AmountTextBox.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(17, 85)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 13)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Jméno odesílatele"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(25, 106)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 13)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Účet odesílatele"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(72, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Datum"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(70, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Částka"
        '
        'SellGroupBox
        '
        Me.SellGroupBox.Location = New System.Drawing.Point(12, 289)
        Me.SellGroupBox.Name = "SellGroupBox"
        Me.SellGroupBox.Size = New System.Drawing.Size(288, 145)
        Me.SellGroupBox.TabIndex = 42
        '
        'InvoiceGroupBox
        '
        Me.InvoiceGroupBox.Location = New System.Drawing.Point(12, 289)
        Me.InvoiceGroupBox.Name = "InvoiceGroupBox"
        Me.InvoiceGroupBox.Size = New System.Drawing.Size(288, 145)
        Me.InvoiceGroupBox.TabIndex = 43
        '
        'BankPaymentForm
        '
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(312, 446)
        Me.Controls.Add(Me.InvoiceGroupBox)
        Me.Controls.Add(Me.SellGroupBox)
        Me.Controls.Add(Me.gbPayment)
        Me.Controls.Add(Me.tsMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(300, 250)
        Me.Name = "BankPaymentForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Bankovní platba"
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.gbPayment.ResumeLayout(False)
        Me.gbPayment.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents tsbOK As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents RemunerationButton As System.Windows.Forms.ToolStripDropDownButton
    Private WithEvents SellMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsbOrderShow As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsbOrderNotPair As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label23 As System.Windows.Forms.Label
    Private WithEvents Label22 As System.Windows.Forms.Label
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents AmountTextBox As Ralvaro.App.Desktop.Controls.DecimalTextBox
    Private WithEvents DatePicker As System.Windows.Forms.DateTimePicker
    Private WithEvents VariabTextBox As System.Windows.Forms.TextBox
    Private WithEvents SenderNameTextBox As System.Windows.Forms.TextBox
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents MessageTextBox As System.Windows.Forms.TextBox
    Private WithEvents Label26 As System.Windows.Forms.Label
    Private WithEvents BankButton As System.Windows.Forms.Button
    Private WithEvents BankTextBox As System.Windows.Forms.TextBox
    Private WithEvents AccountTextBox As System.Windows.Forms.TextBox
    Private WithEvents SenderBankTextBox As System.Windows.Forms.TextBox
    Private WithEvents SenderAccountTextBox As System.Windows.Forms.TextBox
    Private WithEvents tsMain As ToolStrip
    Private WithEvents gbPayment As GroupBox
    Private WithEvents SellGroupBox As Payment.SellGroupBox
    Private WithEvents InvoiceGroupBox As Payment.InvoiceGroupBox
    Private WithEvents InvoiceMenuItem As ToolStripMenuItem
    Private WithEvents RemunerationSeparator As ToolStripSeparator
    Private WithEvents TaxInvoiceButton As ToolStripButton
End Class
End Namespace
