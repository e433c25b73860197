Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParcelForm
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsbSource = New System.Windows.Forms.ToolStripButton()
        Me.AddressGroupBox = New System.Windows.Forms.GroupBox()
        Me.AddressPanel = New Ralvaro.App.Desktop.Controls.AddressPanel()
        Me.EmailLabel = New System.Windows.Forms.Label()
        Me.EmailTextBox = New System.Windows.Forms.TextBox()
        Me.PhoneLabel = New System.Windows.Forms.Label()
        Me.PhoneTextBox = New System.Windows.Forms.TextBox()
        Me.CarrierGroupBox = New System.Windows.Forms.GroupBox()
        Me.CarrierLabel = New System.Windows.Forms.Label()
        Me.CarrierComboBox = New System.Windows.Forms.ComboBox()
        Me.TypeLabel = New System.Windows.Forms.Label()
        Me.TypeComboBox = New System.Windows.Forms.ComboBox()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.StatusComboBox = New System.Windows.Forms.ComboBox()
        Me.CzechPostSizeLabel = New System.Windows.Forms.Label()
        Me.CzechPostSizeComboBox = New System.Windows.Forms.ComboBox()
        Me.FragileCheckBox = New System.Windows.Forms.CheckBox()
        Me.VoluminousCheckBox = New System.Windows.Forms.CheckBox()
        Me.PaymentGroupBox = New System.Windows.Forms.GroupBox()
        Me.CashLabel = New System.Windows.Forms.Label()
        Me.CashTextBox = New Ralvaro.App.Desktop.Controls.DecimalTextBox()
        Me.PriceLabel = New System.Windows.Forms.Label()
        Me.PriceTextBox = New Ralvaro.App.Desktop.Controls.DecimalTextBox()
        Me.PostageLabel = New System.Windows.Forms.Label()
        Me.PostageTextBox = New Ralvaro.App.Desktop.Controls.DecimalTextBox()
        Me.AccountLabel = New System.Windows.Forms.Label()
        Me.AccountTextBox = New System.Windows.Forms.TextBox()
        Me.BankTextBox = New System.Windows.Forms.TextBox()
        Me.VariabLabel = New System.Windows.Forms.Label()
        Me.VariabTextBox = New System.Windows.Forms.TextBox()
        Me.UnitGroupBox = New System.Windows.Forms.GroupBox()
        Me.ComposeCheckBox = New System.Windows.Forms.CheckBox()
        Me.UnitPanel = New Ralvaro.App.Desktop.Forms.Parcel.UnitPanel()
        Me.UnitGridView = New System.Windows.Forms.DataGridView()
        Me.CodeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProductParcelTitleColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SizeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WeightColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AddUnitButton = New System.Windows.Forms.Button()
        Me.EditUnitButton = New System.Windows.Forms.Button()
        Me.RemoveUnitButton = New System.Windows.Forms.Button()
        Me.ToolStrip1.SuspendLayout()
        Me.AddressGroupBox.SuspendLayout()
        Me.CarrierGroupBox.SuspendLayout()
        Me.PaymentGroupBox.SuspendLayout()
        Me.UnitGroupBox.SuspendLayout()
        CType(Me.UnitGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel, Me.ToolStripSeparator1, Me.tsbPrint, Me.tsbSource})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(600, 25)
        Me.ToolStrip1.TabIndex = 0
        '
        'tsbOK
        '
        Me.tsbOK.Image = My.Resources.Resources.ok_16
        Me.tsbOK.Name = "tsbOK"
        Me.tsbOK.Text = "OK"
        Me.tsbOK.ToolTipText = "Uloží zásilku.    Enter"
        '
        'tsbCancel
        '
        Me.tsbCancel.Image = My.Resources.Resources.cancel_16
        Me.tsbCancel.Name = "tsbCancel"
        Me.tsbCancel.Text = "Zrušit"
        Me.tsbCancel.ToolTipText = "Zruší změny v zásilce.    Esc"
        '
        'tsbPrint
        '
        Me.tsbPrint.Image = My.Resources.Resources.print_16x16
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Text = "Tisk"
        Me.tsbPrint.ToolTipText = "Vytiskne zásilku podle vybrané šablony (např. štítek)."
        '
        'tsbSource
        '
        Me.tsbSource.Image = My.Resources.Resources.source_16
        Me.tsbSource.Name = "tsbSource"
        Me.tsbSource.Text = "Zdroj"
        Me.tsbSource.ToolTipText = "Otevře objednávku nebo servis, ze kterého zásilka vznikla."
        '
        'AddressGroupBox
        '
        Me.AddressGroupBox.Controls.Add(Me.AddressPanel)
        Me.AddressGroupBox.Controls.Add(Me.EmailLabel)
        Me.AddressGroupBox.Controls.Add(Me.EmailTextBox)
        Me.AddressGroupBox.Controls.Add(Me.PhoneLabel)
        Me.AddressGroupBox.Controls.Add(Me.PhoneTextBox)
        Me.AddressGroupBox.Location = New System.Drawing.Point(12, 30)
        Me.AddressGroupBox.Name = "AddressGroupBox"
        Me.AddressGroupBox.Size = New System.Drawing.Size(290, 196)
        Me.AddressGroupBox.TabIndex = 1
        Me.AddressGroupBox.TabStop = False
        Me.AddressGroupBox.Text = "Adresát"
        '
        'AddressPanel
        '
        Me.AddressPanel.Location = New System.Drawing.Point(6, 19)
        Me.AddressPanel.MaximumSize = New System.Drawing.Size(400, 127)
        Me.AddressPanel.MinimumSize = New System.Drawing.Size(200, 127)
        Me.AddressPanel.Name = "AddressPanel"
        Me.AddressPanel.Size = New System.Drawing.Size(278, 127)
        Me.AddressPanel.TabIndex = 0
        '
        'EmailLabel
        '
        Me.EmailLabel.Location = New System.Drawing.Point(6, 148)
        Me.EmailLabel.Name = "EmailLabel"
        Me.EmailLabel.Size = New System.Drawing.Size(72, 20)
        Me.EmailLabel.Text = "E-mail"
        Me.EmailLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'EmailTextBox
        '
        Me.EmailTextBox.Location = New System.Drawing.Point(81, 148)
        Me.EmailTextBox.MaxLength = 100
        Me.EmailTextBox.Name = "EmailTextBox"
        Me.EmailTextBox.Size = New System.Drawing.Size(203, 20)
        Me.EmailTextBox.TabIndex = 1
        '
        'PhoneLabel
        '
        Me.PhoneLabel.Location = New System.Drawing.Point(6, 169)
        Me.PhoneLabel.Name = "PhoneLabel"
        Me.PhoneLabel.Size = New System.Drawing.Size(72, 20)
        Me.PhoneLabel.Text = "Telefon"
        Me.PhoneLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PhoneTextBox
        '
        Me.PhoneTextBox.Location = New System.Drawing.Point(81, 169)
        Me.PhoneTextBox.MaxLength = 50
        Me.PhoneTextBox.Name = "PhoneTextBox"
        Me.PhoneTextBox.Size = New System.Drawing.Size(203, 20)
        Me.PhoneTextBox.TabIndex = 2
        '
        'CarrierGroupBox
        '
        Me.CarrierGroupBox.Controls.Add(Me.CarrierLabel)
        Me.CarrierGroupBox.Controls.Add(Me.CarrierComboBox)
        Me.CarrierGroupBox.Controls.Add(Me.TypeLabel)
        Me.CarrierGroupBox.Controls.Add(Me.TypeComboBox)
        Me.CarrierGroupBox.Controls.Add(Me.StatusLabel)
        Me.CarrierGroupBox.Controls.Add(Me.StatusComboBox)
        Me.CarrierGroupBox.Controls.Add(Me.CzechPostSizeLabel)
        Me.CarrierGroupBox.Controls.Add(Me.CzechPostSizeComboBox)
        Me.CarrierGroupBox.Controls.Add(Me.FragileCheckBox)
        Me.CarrierGroupBox.Controls.Add(Me.VoluminousCheckBox)
        Me.CarrierGroupBox.Location = New System.Drawing.Point(308, 30)
        Me.CarrierGroupBox.Name = "CarrierGroupBox"
        Me.CarrierGroupBox.Size = New System.Drawing.Size(280, 196)
        Me.CarrierGroupBox.TabIndex = 2
        Me.CarrierGroupBox.TabStop = False
        Me.CarrierGroupBox.Text = "Přeprava"
        '
        'CarrierLabel
        '
        Me.CarrierLabel.Location = New System.Drawing.Point(6, 19)
        Me.CarrierLabel.Name = "CarrierLabel"
        Me.CarrierLabel.Size = New System.Drawing.Size(72, 21)
        Me.CarrierLabel.Text = "Dopravce"
        Me.CarrierLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CarrierComboBox
        '
        Me.CarrierComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CarrierComboBox.Location = New System.Drawing.Point(81, 19)
        Me.CarrierComboBox.Name = "CarrierComboBox"
        Me.CarrierComboBox.Size = New System.Drawing.Size(190, 21)
        Me.CarrierComboBox.TabIndex = 0
        '
        'TypeLabel
        '
        Me.TypeLabel.Location = New System.Drawing.Point(6, 46)
        Me.TypeLabel.Name = "TypeLabel"
        Me.TypeLabel.Size = New System.Drawing.Size(72, 21)
        Me.TypeLabel.Text = "Typ"
        Me.TypeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TypeComboBox
        '
        Me.TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeComboBox.Location = New System.Drawing.Point(81, 46)
        Me.TypeComboBox.Name = "TypeComboBox"
        Me.TypeComboBox.Size = New System.Drawing.Size(190, 21)
        Me.TypeComboBox.TabIndex = 1
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(6, 73)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(72, 21)
        Me.StatusLabel.Text = "Stav"
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StatusComboBox
        '
        Me.StatusComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StatusComboBox.Location = New System.Drawing.Point(81, 73)
        Me.StatusComboBox.Name = "StatusComboBox"
        Me.StatusComboBox.Size = New System.Drawing.Size(190, 21)
        Me.StatusComboBox.TabIndex = 2
        '
        'CzechPostSizeLabel
        '
        Me.CzechPostSizeLabel.Location = New System.Drawing.Point(6, 100)
        Me.CzechPostSizeLabel.Name = "CzechPostSizeLabel"
        Me.CzechPostSizeLabel.Size = New System.Drawing.Size(72, 21)
        Me.CzechPostSizeLabel.Text = "Velikost"
        Me.CzechPostSizeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CzechPostSizeComboBox
        '
        Me.CzechPostSizeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CzechPostSizeComboBox.Items.AddRange(New Object() {"", "S", "M", "L", "XL"})
        Me.CzechPostSizeComboBox.Location = New System.Drawing.Point(81, 100)
        Me.CzechPostSizeComboBox.Name = "CzechPostSizeComboBox"
        Me.CzechPostSizeComboBox.Size = New System.Drawing.Size(60, 21)
        Me.CzechPostSizeComboBox.TabIndex = 3
        '
        'FragileCheckBox
        '
        Me.FragileCheckBox.AutoSize = True
        Me.FragileCheckBox.Location = New System.Drawing.Point(81, 127)
        Me.FragileCheckBox.Name = "FragileCheckBox"
        Me.FragileCheckBox.TabIndex = 4
        Me.FragileCheckBox.Text = "Křehké"
        '
        'VoluminousCheckBox
        '
        Me.VoluminousCheckBox.AutoSize = True
        Me.VoluminousCheckBox.Location = New System.Drawing.Point(81, 150)
        Me.VoluminousCheckBox.Name = "VoluminousCheckBox"
        Me.VoluminousCheckBox.TabIndex = 5
        Me.VoluminousCheckBox.Text = "Neskladné"
        '
        'PaymentGroupBox
        '
        Me.PaymentGroupBox.Controls.Add(Me.CashLabel)
        Me.PaymentGroupBox.Controls.Add(Me.CashTextBox)
        Me.PaymentGroupBox.Controls.Add(Me.PriceLabel)
        Me.PaymentGroupBox.Controls.Add(Me.PriceTextBox)
        Me.PaymentGroupBox.Controls.Add(Me.PostageLabel)
        Me.PaymentGroupBox.Controls.Add(Me.PostageTextBox)
        Me.PaymentGroupBox.Controls.Add(Me.AccountLabel)
        Me.PaymentGroupBox.Controls.Add(Me.AccountTextBox)
        Me.PaymentGroupBox.Controls.Add(Me.BankTextBox)
        Me.PaymentGroupBox.Controls.Add(Me.VariabLabel)
        Me.PaymentGroupBox.Controls.Add(Me.VariabTextBox)
        Me.PaymentGroupBox.Location = New System.Drawing.Point(12, 232)
        Me.PaymentGroupBox.Name = "PaymentGroupBox"
        Me.PaymentGroupBox.Size = New System.Drawing.Size(576, 72)
        Me.PaymentGroupBox.TabIndex = 3
        Me.PaymentGroupBox.TabStop = False
        Me.PaymentGroupBox.Text = "Platba"
        '
        'CashLabel
        '
        Me.CashLabel.Location = New System.Drawing.Point(6, 19)
        Me.CashLabel.Name = "CashLabel"
        Me.CashLabel.Size = New System.Drawing.Size(72, 20)
        Me.CashLabel.Text = "Dobírka"
        Me.CashLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CashTextBox
        '
        Me.CashTextBox.Location = New System.Drawing.Point(81, 19)
        Me.CashTextBox.Name = "CashTextBox"
        Me.CashTextBox.Size = New System.Drawing.Size(90, 20)
        Me.CashTextBox.TabIndex = 0
        '
        'PriceLabel
        '
        Me.PriceLabel.Location = New System.Drawing.Point(177, 19)
        Me.PriceLabel.Name = "PriceLabel"
        Me.PriceLabel.Size = New System.Drawing.Size(80, 20)
        Me.PriceLabel.Text = "Udaná cena"
        Me.PriceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PriceTextBox
        '
        Me.PriceTextBox.Location = New System.Drawing.Point(260, 19)
        Me.PriceTextBox.Name = "PriceTextBox"
        Me.PriceTextBox.Size = New System.Drawing.Size(90, 20)
        Me.PriceTextBox.TabIndex = 1
        '
        'PostageLabel
        '
        Me.PostageLabel.Location = New System.Drawing.Point(356, 19)
        Me.PostageLabel.Name = "PostageLabel"
        Me.PostageLabel.Size = New System.Drawing.Size(80, 20)
        Me.PostageLabel.Text = "Poštovné"
        Me.PostageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PostageTextBox
        '
        Me.PostageTextBox.Location = New System.Drawing.Point(439, 19)
        Me.PostageTextBox.Name = "PostageTextBox"
        Me.PostageTextBox.Size = New System.Drawing.Size(90, 20)
        Me.PostageTextBox.TabIndex = 2
        '
        'AccountLabel
        '
        Me.AccountLabel.Location = New System.Drawing.Point(6, 44)
        Me.AccountLabel.Name = "AccountLabel"
        Me.AccountLabel.Size = New System.Drawing.Size(72, 20)
        Me.AccountLabel.Text = "Účet / banka"
        Me.AccountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AccountTextBox
        '
        Me.AccountTextBox.Location = New System.Drawing.Point(81, 44)
        Me.AccountTextBox.MaxLength = 20
        Me.AccountTextBox.Name = "AccountTextBox"
        Me.AccountTextBox.Size = New System.Drawing.Size(120, 20)
        Me.AccountTextBox.TabIndex = 3
        '
        'BankTextBox
        '
        Me.BankTextBox.Location = New System.Drawing.Point(207, 44)
        Me.BankTextBox.MaxLength = 4
        Me.BankTextBox.Name = "BankTextBox"
        Me.BankTextBox.Size = New System.Drawing.Size(50, 20)
        Me.BankTextBox.TabIndex = 4
        '
        'VariabLabel
        '
        Me.VariabLabel.Location = New System.Drawing.Point(260, 44)
        Me.VariabLabel.Name = "VariabLabel"
        Me.VariabLabel.Size = New System.Drawing.Size(90, 20)
        Me.VariabLabel.Text = "Var. symbol"
        Me.VariabLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'VariabTextBox
        '
        Me.VariabTextBox.Location = New System.Drawing.Point(356, 44)
        Me.VariabTextBox.MaxLength = 20
        Me.VariabTextBox.Name = "VariabTextBox"
        Me.VariabTextBox.Size = New System.Drawing.Size(120, 20)
        Me.VariabTextBox.TabIndex = 5
        '
        'UnitGroupBox
        '
        Me.UnitGroupBox.Controls.Add(Me.ComposeCheckBox)
        Me.UnitGroupBox.Controls.Add(Me.UnitPanel)
        Me.UnitGroupBox.Controls.Add(Me.UnitGridView)
        Me.UnitGroupBox.Controls.Add(Me.AddUnitButton)
        Me.UnitGroupBox.Controls.Add(Me.EditUnitButton)
        Me.UnitGroupBox.Controls.Add(Me.RemoveUnitButton)
        Me.UnitGroupBox.Location = New System.Drawing.Point(12, 310)
        Me.UnitGroupBox.Name = "UnitGroupBox"
        Me.UnitGroupBox.Size = New System.Drawing.Size(576, 170)
        Me.UnitGroupBox.TabIndex = 4
        Me.UnitGroupBox.TabStop = False
        Me.UnitGroupBox.Text = "Balíky"
        '
        'ComposeCheckBox
        '
        Me.ComposeCheckBox.AutoSize = True
        Me.ComposeCheckBox.Location = New System.Drawing.Point(9, 19)
        Me.ComposeCheckBox.Name = "ComposeCheckBox"
        Me.ComposeCheckBox.TabIndex = 0
        Me.ComposeCheckBox.Text = "Sestava více balíků"
        '
        'UnitPanel
        '
        Me.UnitPanel.Location = New System.Drawing.Point(9, 42)
        Me.UnitPanel.Name = "UnitPanel"
        Me.UnitPanel.Size = New System.Drawing.Size(257, 69)
        Me.UnitPanel.TabIndex = 1
        '
        'UnitGridView
        '
        Me.UnitGridView.AllowUserToAddRows = False
        Me.UnitGridView.AllowUserToDeleteRows = False
        Me.UnitGridView.AutoGenerateColumns = False
        Me.UnitGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CodeColumn, Me.ProductParcelTitleColumn, Me.SizeColumn, Me.WeightColumn})
        Me.UnitGridView.Location = New System.Drawing.Point(9, 42)
        Me.UnitGridView.MultiSelect = False
        Me.UnitGridView.Name = "UnitGridView"
        Me.UnitGridView.ReadOnly = True
        Me.UnitGridView.RowHeadersVisible = False
        Me.UnitGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.UnitGridView.Size = New System.Drawing.Size(470, 120)
        Me.UnitGridView.TabIndex = 2
        '
        'CodeColumn
        '
        Me.CodeColumn.DataPropertyName = "Code"
        Me.CodeColumn.HeaderText = "Podací číslo"
        Me.CodeColumn.Name = "CodeColumn"
        Me.CodeColumn.Width = 110
        '
        'ProductParcelTitleColumn
        '
        Me.ProductParcelTitleColumn.DataPropertyName = "ProductParcelTitle"
        Me.ProductParcelTitleColumn.HeaderText = "Balení"
        Me.ProductParcelTitleColumn.Name = "ProductParcelTitleColumn"
        Me.ProductParcelTitleColumn.Width = 150
        '
        'SizeColumn
        '
        Me.SizeColumn.DataPropertyName = "Size"
        Me.SizeColumn.HeaderText = "Rozměry"
        Me.SizeColumn.Name = "SizeColumn"
        Me.SizeColumn.Width = 110
        '
        'WeightColumn
        '
        Me.WeightColumn.DataPropertyName = "Weight"
        Me.WeightColumn.HeaderText = "Hmotnost"
        Me.WeightColumn.Name = "WeightColumn"
        Me.WeightColumn.Width = 80
        '
        'AddUnitButton
        '
        Me.AddUnitButton.Image = My.Resources.Resources.add_16x16
        Me.AddUnitButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AddUnitButton.Location = New System.Drawing.Point(485, 42)
        Me.AddUnitButton.Name = "AddUnitButton"
        Me.AddUnitButton.Size = New System.Drawing.Size(85, 23)
        Me.AddUnitButton.TabIndex = 3
        Me.AddUnitButton.Text = "Přidat"
        Me.AddUnitButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'EditUnitButton
        '
        Me.EditUnitButton.Image = My.Resources.Resources.edit_16x16
        Me.EditUnitButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.EditUnitButton.Location = New System.Drawing.Point(485, 71)
        Me.EditUnitButton.Name = "EditUnitButton"
        Me.EditUnitButton.Size = New System.Drawing.Size(85, 23)
        Me.EditUnitButton.TabIndex = 4
        Me.EditUnitButton.Text = "Upravit"
        Me.EditUnitButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RemoveUnitButton
        '
        Me.RemoveUnitButton.Image = My.Resources.Resources.remove_16x16
        Me.RemoveUnitButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RemoveUnitButton.Location = New System.Drawing.Point(485, 100)
        Me.RemoveUnitButton.Name = "RemoveUnitButton"
        Me.RemoveUnitButton.Size = New System.Drawing.Size(85, 23)
        Me.RemoveUnitButton.TabIndex = 5
        Me.RemoveUnitButton.Text = "Odebrat"
        Me.RemoveUnitButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ParcelForm
        '
        Me.ClientSize = New System.Drawing.Size(600, 492)
        Me.Controls.Add(Me.UnitGroupBox)
        Me.Controls.Add(Me.PaymentGroupBox)
        Me.Controls.Add(Me.CarrierGroupBox)
        Me.Controls.Add(Me.AddressGroupBox)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ParcelForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Zásilka"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.AddressGroupBox.ResumeLayout(False)
        Me.AddressGroupBox.PerformLayout()
        Me.CarrierGroupBox.ResumeLayout(False)
        Me.CarrierGroupBox.PerformLayout()
        Me.PaymentGroupBox.ResumeLayout(False)
        Me.PaymentGroupBox.PerformLayout()
        Me.UnitGroupBox.ResumeLayout(False)
        Me.UnitGroupBox.PerformLayout()
        CType(Me.UnitGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsbSource As System.Windows.Forms.ToolStripButton
    Friend WithEvents AddressGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents AddressPanel As Ralvaro.App.Desktop.Controls.AddressPanel
    Friend WithEvents EmailLabel As System.Windows.Forms.Label
    Friend WithEvents EmailTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PhoneLabel As System.Windows.Forms.Label
    Friend WithEvents PhoneTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CarrierGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents CarrierLabel As System.Windows.Forms.Label
    Friend WithEvents CarrierComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TypeLabel As System.Windows.Forms.Label
    Friend WithEvents TypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents StatusComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CzechPostSizeLabel As System.Windows.Forms.Label
    Friend WithEvents CzechPostSizeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FragileCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents VoluminousCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PaymentGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents CashLabel As System.Windows.Forms.Label
    Friend WithEvents CashTextBox As Ralvaro.App.Desktop.Controls.DecimalTextBox
    Friend WithEvents PriceLabel As System.Windows.Forms.Label
    Friend WithEvents PriceTextBox As Ralvaro.App.Desktop.Controls.DecimalTextBox
    Friend WithEvents PostageLabel As System.Windows.Forms.Label
    Friend WithEvents PostageTextBox As Ralvaro.App.Desktop.Controls.DecimalTextBox
    Friend WithEvents AccountLabel As System.Windows.Forms.Label
    Friend WithEvents AccountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BankTextBox As System.Windows.Forms.TextBox
    Friend WithEvents VariabLabel As System.Windows.Forms.Label
    Friend WithEvents VariabTextBox As System.Windows.Forms.TextBox
    Friend WithEvents UnitGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ComposeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents UnitPanel As Ralvaro.App.Desktop.Forms.Parcel.UnitPanel
    Friend WithEvents UnitGridView As System.Windows.Forms.DataGridView
    Friend WithEvents CodeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProductParcelTitleColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SizeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents WeightColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AddUnitButton As System.Windows.Forms.Button
    Friend WithEvents EditUnitButton As System.Windows.Forms.Button
    Friend WithEvents RemoveUnitButton As System.Windows.Forms.Button
End Class
End Namespace
