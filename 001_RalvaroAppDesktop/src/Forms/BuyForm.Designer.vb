Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BuyForm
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.IdentifierTextBox = New System.Windows.Forms.TextBox()
        Me.DateCreatedPicker = New System.Windows.Forms.DateTimePicker()
        Me.StatusComboBox = New System.Windows.Forms.ComboBox()
        Me.CompanyTextBox = New System.Windows.Forms.TextBox()
        Me.EmailTextBox = New System.Windows.Forms.TextBox()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.SurnameTextBox = New System.Windows.Forms.TextBox()
        Me.StreetTextBox = New System.Windows.Forms.TextBox()
        Me.PhoneTextBox = New System.Windows.Forms.TextBox()
        Me.CityTextBox = New System.Windows.Forms.TextBox()
        Me.ZipTextBox = New System.Windows.Forms.TextBox()
        Me.IcoTextBox = New System.Windows.Forms.TextBox()
        Me.DicTextBox = New System.Windows.Forms.TextBox()
        Me.NoteTextBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ItemPanel = New System.Windows.Forms.Panel()
        Me.ItemBGV = New Ralvaro.App.Desktop.BasicGridView()
        Me.ItemToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ItemAddButton = New System.Windows.Forms.ToolStripButton()
        Me.ItemAddProductButton = New System.Windows.Forms.ToolStripButton()
        Me.ItemEditButton = New System.Windows.Forms.ToolStripButton()
        Me.ItemRemoveButton = New System.Windows.Forms.ToolStripButton()
        Me.ItemImportButton = New System.Windows.Forms.ToolStripButton()
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.ItemPanel.SuspendLayout()
        CType(Me.ItemBGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ItemToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'BindingSource
        '
        Me.BindingSource.DataSource = GetType(Ralvaro.Platform.Database.Buy)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(640, 25)
        Me.ToolStrip1.TabIndex = 20
        '
        'tsbOK
        '
        Me.tsbOK.Image = My.Resources.Resources.ok_16
        Me.tsbOK.Name = "tsbOK"
        Me.tsbOK.Text = "OK"
        '
        'tsbCancel
        '
        Me.tsbCancel.Image = My.Resources.Resources.cancel_16
        Me.tsbCancel.Name = "tsbCancel"
        Me.tsbCancel.Text = "Zrušit"
        '
        'IdentifierTextBox
        '
        Me.IdentifierTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Identifier", True))
        Me.IdentifierTextBox.Location = New System.Drawing.Point(100, 31)
        Me.IdentifierTextBox.MaxLength = 50
        Me.IdentifierTextBox.Name = "IdentifierTextBox"
        Me.IdentifierTextBox.Size = New System.Drawing.Size(150, 20)
        Me.IdentifierTextBox.TabIndex = 0
        '
        'DateCreatedPicker
        '
        Me.DateCreatedPicker.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource, "DateCreated", True))
        Me.DateCreatedPicker.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateCreatedPicker.Location = New System.Drawing.Point(330, 31)
        Me.DateCreatedPicker.Name = "DateCreatedPicker"
        Me.DateCreatedPicker.Size = New System.Drawing.Size(100, 20)
        Me.DateCreatedPicker.TabIndex = 1
        '
        'StatusComboBox
        '
        Me.StatusComboBox.DisplayMember = "Value"
        Me.StatusComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StatusComboBox.Location = New System.Drawing.Point(480, 31)
        Me.StatusComboBox.Name = "StatusComboBox"
        Me.StatusComboBox.Size = New System.Drawing.Size(148, 21)
        Me.StatusComboBox.TabIndex = 2
        '
        'CompanyTextBox
        '
        Me.CompanyTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Company", True))
        Me.CompanyTextBox.Location = New System.Drawing.Point(100, 63)
        Me.CompanyTextBox.MaxLength = 100
        Me.CompanyTextBox.Name = "CompanyTextBox"
        Me.CompanyTextBox.Size = New System.Drawing.Size(200, 20)
        Me.CompanyTextBox.TabIndex = 3
        '
        'EmailTextBox
        '
        Me.EmailTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Email", True))
        Me.EmailTextBox.Location = New System.Drawing.Point(400, 63)
        Me.EmailTextBox.MaxLength = 50
        Me.EmailTextBox.Name = "EmailTextBox"
        Me.EmailTextBox.Size = New System.Drawing.Size(228, 20)
        Me.EmailTextBox.TabIndex = 4
        '
        'NameTextBox
        '
        Me.NameTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Name", True))
        Me.NameTextBox.Location = New System.Drawing.Point(100, 89)
        Me.NameTextBox.MaxLength = 50
        Me.NameTextBox.Name = "NameTextBox"
        Me.NameTextBox.Size = New System.Drawing.Size(200, 20)
        Me.NameTextBox.TabIndex = 5
        '
        'SurnameTextBox
        '
        Me.SurnameTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Surname", True))
        Me.SurnameTextBox.Location = New System.Drawing.Point(400, 89)
        Me.SurnameTextBox.MaxLength = 50
        Me.SurnameTextBox.Name = "SurnameTextBox"
        Me.SurnameTextBox.Size = New System.Drawing.Size(228, 20)
        Me.SurnameTextBox.TabIndex = 6
        '
        'StreetTextBox
        '
        Me.StreetTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Street", True))
        Me.StreetTextBox.Location = New System.Drawing.Point(100, 115)
        Me.StreetTextBox.MaxLength = 50
        Me.StreetTextBox.Name = "StreetTextBox"
        Me.StreetTextBox.Size = New System.Drawing.Size(200, 20)
        Me.StreetTextBox.TabIndex = 7
        '
        'PhoneTextBox
        '
        Me.PhoneTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Phone", True))
        Me.PhoneTextBox.Location = New System.Drawing.Point(400, 115)
        Me.PhoneTextBox.MaxLength = 20
        Me.PhoneTextBox.Name = "PhoneTextBox"
        Me.PhoneTextBox.Size = New System.Drawing.Size(228, 20)
        Me.PhoneTextBox.TabIndex = 8
        '
        'CityTextBox
        '
        Me.CityTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "City", True))
        Me.CityTextBox.Location = New System.Drawing.Point(100, 141)
        Me.CityTextBox.MaxLength = 50
        Me.CityTextBox.Name = "CityTextBox"
        Me.CityTextBox.Size = New System.Drawing.Size(200, 20)
        Me.CityTextBox.TabIndex = 9
        '
        'ZipTextBox
        '
        Me.ZipTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Zip", True))
        Me.ZipTextBox.Location = New System.Drawing.Point(400, 141)
        Me.ZipTextBox.MaxLength = 5
        Me.ZipTextBox.Name = "ZipTextBox"
        Me.ZipTextBox.Size = New System.Drawing.Size(80, 20)
        Me.ZipTextBox.TabIndex = 10
        '
        'IcoTextBox
        '
        Me.IcoTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Ico", True))
        Me.IcoTextBox.Location = New System.Drawing.Point(100, 167)
        Me.IcoTextBox.MaxLength = 20
        Me.IcoTextBox.Name = "IcoTextBox"
        Me.IcoTextBox.Size = New System.Drawing.Size(200, 20)
        Me.IcoTextBox.TabIndex = 11
        '
        'DicTextBox
        '
        Me.DicTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Dic", True))
        Me.DicTextBox.Location = New System.Drawing.Point(400, 167)
        Me.DicTextBox.MaxLength = 20
        Me.DicTextBox.Name = "DicTextBox"
        Me.DicTextBox.Size = New System.Drawing.Size(228, 20)
        Me.DicTextBox.TabIndex = 12
        '
        'NoteTextBox
        '
        Me.NoteTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NoteTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Note", True))
        Me.NoteTextBox.Location = New System.Drawing.Point(100, 193)
        Me.NoteTextBox.Multiline = True
        Me.NoteTextBox.Name = "NoteTextBox"
        Me.NoteTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.NoteTextBox.Size = New System.Drawing.Size(528, 40)
        Me.NoteTextBox.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Číslo dokladu"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(265, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Vytvořeno"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(445, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Stav"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Dodavatel"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(320, 66)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "E-mail"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Jméno"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(320, 92)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Příjmení"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 118)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Ulice"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(320, 118)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Telefon"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 144)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Město"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(320, 144)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "PSČ"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 170)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "IČ"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(320, 170)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "DIČ"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(12, 196)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Poznámka"
        '
        'ItemPanel
        '
        Me.ItemPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ItemPanel.Controls.Add(Me.ItemBGV)
        Me.ItemPanel.Controls.Add(Me.ItemToolStrip)
        Me.ItemPanel.Location = New System.Drawing.Point(0, 241)
        Me.ItemPanel.Name = "ItemPanel"
        Me.ItemPanel.Size = New System.Drawing.Size(640, 239)
        Me.ItemPanel.TabIndex = 14
        '
        'ItemBGV
        '
        Me.ItemBGV.AllowUserToAddRows = False
        Me.ItemBGV.AllowUserToDeleteRows = False
        Me.ItemBGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemBGV.MultiSelect = False
        Me.ItemBGV.Name = "ItemBGV"
        Me.ItemBGV.ReadOnly = True
        Me.ItemBGV.RowHeadersVisible = False
        Me.ItemBGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ItemBGV.TabIndex = 1
        Me.ItemBGV.ViewName = "buy_item"
        '
        'ItemToolStrip
        '
        Me.ItemToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemAddButton, Me.ItemAddProductButton, Me.ItemEditButton, Me.ItemRemoveButton, Me.ItemImportButton})
        Me.ItemToolStrip.Name = "ItemToolStrip"
        Me.ItemToolStrip.TabIndex = 0
        '
        'ItemAddButton
        '
        Me.ItemAddButton.Image = My.Resources.Resources.add_16x16
        Me.ItemAddButton.Name = "ItemAddButton"
        Me.ItemAddButton.Text = "&Přidat"
        Me.ItemAddButton.ToolTipText = "Přidat položku"
        '
        'ItemAddProductButton
        '
        Me.ItemAddProductButton.Image = My.Resources.Resources.box_plus_16
        Me.ItemAddProductButton.Name = "ItemAddProductButton"
        Me.ItemAddProductButton.Text = "Přidat &zboží"
        Me.ItemAddProductButton.ToolTipText = "Přidat položku ze zboží"
        '
        'ItemEditButton
        '
        Me.ItemEditButton.Image = My.Resources.Resources.edit_16x16
        Me.ItemEditButton.Name = "ItemEditButton"
        Me.ItemEditButton.Text = "&Opravit"
        '
        'ItemRemoveButton
        '
        Me.ItemRemoveButton.Image = My.Resources.Resources.remove_16x16
        Me.ItemRemoveButton.Name = "ItemRemoveButton"
        Me.ItemRemoveButton.Text = "&Smazat"
        '
        'ItemImportButton
        '
        Me.ItemImportButton.Image = My.Resources.Resources.csv_16x16
        Me.ItemImportButton.Name = "ItemImportButton"
        Me.ItemImportButton.Text = "&Import z CSV"
        Me.ItemImportButton.ToolTipText = "Načíst položky ze souboru CSV (sloupce CODE, TITLE, QUANTITY, PRICE)"
        '
        'BuyForm
        '
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Controls.Add(Me.ItemPanel)
        Me.Controls.Add(Me.NoteTextBox)
        Me.Controls.Add(Me.DicTextBox)
        Me.Controls.Add(Me.IcoTextBox)
        Me.Controls.Add(Me.ZipTextBox)
        Me.Controls.Add(Me.CityTextBox)
        Me.Controls.Add(Me.PhoneTextBox)
        Me.Controls.Add(Me.StreetTextBox)
        Me.Controls.Add(Me.SurnameTextBox)
        Me.Controls.Add(Me.NameTextBox)
        Me.Controls.Add(Me.EmailTextBox)
        Me.Controls.Add(Me.CompanyTextBox)
        Me.Controls.Add(Me.StatusComboBox)
        Me.Controls.Add(Me.DateCreatedPicker)
        Me.Controls.Add(Me.IdentifierTextBox)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.MinimumSize = New System.Drawing.Size(656, 400)
        Me.Name = "BuyForm"
        Me.Text = "Nákup"
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ItemToolStrip.ResumeLayout(False)
        Me.ItemToolStrip.PerformLayout()
        CType(Me.ItemBGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ItemPanel.ResumeLayout(False)
        Me.ItemPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents IdentifierTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DateCreatedPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents StatusComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CompanyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EmailTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SurnameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StreetTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PhoneTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ZipTextBox As System.Windows.Forms.TextBox
    Friend WithEvents IcoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DicTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NoteTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ItemPanel As System.Windows.Forms.Panel
    Friend WithEvents ItemBGV As Ralvaro.App.Desktop.BasicGridView
    Friend WithEvents ItemToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ItemAddButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ItemAddProductButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ItemEditButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ItemRemoveButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ItemImportButton As System.Windows.Forms.ToolStripButton
End Class
End Namespace
