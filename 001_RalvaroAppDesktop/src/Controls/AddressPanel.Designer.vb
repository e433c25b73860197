Namespace Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddressPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.CompanyLabel = New System.Windows.Forms.Label()
        Me.CompanyTextBox = New System.Windows.Forms.TextBox()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.SurnameLabel = New System.Windows.Forms.Label()
        Me.SurnameTextBox = New System.Windows.Forms.TextBox()
        Me.StreetLabel = New System.Windows.Forms.Label()
        Me.StreetTextBox = New System.Windows.Forms.TextBox()
        Me.ZipLabel = New System.Windows.Forms.Label()
        Me.ZipTextBox = New System.Windows.Forms.TextBox()
        Me.CityTextBox = New System.Windows.Forms.TextBox()
        Me.CountryLabel = New System.Windows.Forms.Label()
        Me.CountryComboBox = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'CompanyLabel
        '
        Me.CompanyLabel.Location = New System.Drawing.Point(0, 0)
        Me.CompanyLabel.Name = "CompanyLabel"
        Me.CompanyLabel.Size = New System.Drawing.Size(72, 20)
        Me.CompanyLabel.TabIndex = 0
        Me.CompanyLabel.Text = "Firma"
        Me.CompanyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CompanyTextBox
        '
        Me.CompanyTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CompanyTextBox.Location = New System.Drawing.Point(75, 0)
        Me.CompanyTextBox.MaxLength = 100
        Me.CompanyTextBox.Name = "CompanyTextBox"
        Me.CompanyTextBox.Size = New System.Drawing.Size(173, 20)
        Me.CompanyTextBox.TabIndex = 1
        '
        'NameLabel
        '
        Me.NameLabel.Location = New System.Drawing.Point(0, 21)
        Me.NameLabel.Name = "NameLabel"
        Me.NameLabel.Size = New System.Drawing.Size(72, 20)
        Me.NameLabel.TabIndex = 2
        Me.NameLabel.Text = "Jméno"
        Me.NameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NameTextBox
        '
        Me.NameTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NameTextBox.Location = New System.Drawing.Point(75, 21)
        Me.NameTextBox.MaxLength = 50
        Me.NameTextBox.Name = "NameTextBox"
        Me.NameTextBox.Size = New System.Drawing.Size(173, 20)
        Me.NameTextBox.TabIndex = 3
        '
        'SurnameLabel
        '
        Me.SurnameLabel.Location = New System.Drawing.Point(0, 42)
        Me.SurnameLabel.Name = "SurnameLabel"
        Me.SurnameLabel.Size = New System.Drawing.Size(72, 20)
        Me.SurnameLabel.TabIndex = 4
        Me.SurnameLabel.Text = "Příjmení"
        Me.SurnameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SurnameTextBox
        '
        Me.SurnameTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SurnameTextBox.Location = New System.Drawing.Point(75, 42)
        Me.SurnameTextBox.MaxLength = 50
        Me.SurnameTextBox.Name = "SurnameTextBox"
        Me.SurnameTextBox.Size = New System.Drawing.Size(173, 20)
        Me.SurnameTextBox.TabIndex = 5
        '
        'StreetLabel
        '
        Me.StreetLabel.Location = New System.Drawing.Point(0, 63)
        Me.StreetLabel.Name = "StreetLabel"
        Me.StreetLabel.Size = New System.Drawing.Size(72, 20)
        Me.StreetLabel.TabIndex = 6
        Me.StreetLabel.Text = "Ulice"
        Me.StreetLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StreetTextBox
        '
        Me.StreetTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StreetTextBox.Location = New System.Drawing.Point(75, 63)
        Me.StreetTextBox.MaxLength = 50
        Me.StreetTextBox.Name = "StreetTextBox"
        Me.StreetTextBox.Size = New System.Drawing.Size(173, 20)
        Me.StreetTextBox.TabIndex = 7
        '
        'ZipLabel
        '
        Me.ZipLabel.Location = New System.Drawing.Point(0, 84)
        Me.ZipLabel.Name = "ZipLabel"
        Me.ZipLabel.Size = New System.Drawing.Size(72, 20)
        Me.ZipLabel.TabIndex = 8
        Me.ZipLabel.Text = "PSČ, Město"
        Me.ZipLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ZipTextBox
        '
        Me.ZipTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ZipTextBox.Location = New System.Drawing.Point(75, 84)
        Me.ZipTextBox.MaxLength = 5
        Me.ZipTextBox.Name = "ZipTextBox"
        Me.ZipTextBox.Size = New System.Drawing.Size(45, 20)
        Me.ZipTextBox.TabIndex = 9
        '
        'CityTextBox
        '
        Me.CityTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CityTextBox.Location = New System.Drawing.Point(123, 84)
        Me.CityTextBox.MaxLength = 50
        Me.CityTextBox.Name = "CityTextBox"
        Me.CityTextBox.Size = New System.Drawing.Size(125, 20)
        Me.CityTextBox.TabIndex = 10
        '
        'CountryLabel
        '
        Me.CountryLabel.Location = New System.Drawing.Point(0, 105)
        Me.CountryLabel.Name = "CountryLabel"
        Me.CountryLabel.Size = New System.Drawing.Size(72, 20)
        Me.CountryLabel.TabIndex = 11
        Me.CountryLabel.Text = "Země"
        Me.CountryLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CountryComboBox
        '
        Me.CountryComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CountryComboBox.DisplayMember = "Name"
        Me.CountryComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CountryComboBox.FormattingEnabled = True
        Me.CountryComboBox.Location = New System.Drawing.Point(75, 105)
        Me.CountryComboBox.Name = "CountryComboBox"
        Me.CountryComboBox.Size = New System.Drawing.Size(173, 21)
        Me.CountryComboBox.TabIndex = 12
        '
        'AddressPanel
        '
        Me.Controls.Add(Me.CompanyLabel)
        Me.Controls.Add(Me.CompanyTextBox)
        Me.Controls.Add(Me.NameLabel)
        Me.Controls.Add(Me.NameTextBox)
        Me.Controls.Add(Me.SurnameLabel)
        Me.Controls.Add(Me.SurnameTextBox)
        Me.Controls.Add(Me.StreetLabel)
        Me.Controls.Add(Me.StreetTextBox)
        Me.Controls.Add(Me.ZipLabel)
        Me.Controls.Add(Me.ZipTextBox)
        Me.Controls.Add(Me.CityTextBox)
        Me.Controls.Add(Me.CountryLabel)
        Me.Controls.Add(Me.CountryComboBox)
        Me.MaximumSize = New System.Drawing.Size(400, 127)
        Me.MinimumSize = New System.Drawing.Size(200, 127)
        Me.Name = "AddressPanel"
        Me.Size = New System.Drawing.Size(251, 127)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents CompanyLabel As System.Windows.Forms.Label
    Private WithEvents CompanyTextBox As System.Windows.Forms.TextBox
    Private WithEvents NameLabel As System.Windows.Forms.Label
    Private WithEvents NameTextBox As System.Windows.Forms.TextBox
    Private WithEvents SurnameLabel As System.Windows.Forms.Label
    Private WithEvents SurnameTextBox As System.Windows.Forms.TextBox
    Private WithEvents StreetLabel As System.Windows.Forms.Label
    Private WithEvents StreetTextBox As System.Windows.Forms.TextBox
    Private WithEvents ZipLabel As System.Windows.Forms.Label
    Private WithEvents ZipTextBox As System.Windows.Forms.TextBox
    Private WithEvents CityTextBox As System.Windows.Forms.TextBox
    Private WithEvents CountryLabel As System.Windows.Forms.Label
    Private WithEvents CountryComboBox As System.Windows.Forms.ComboBox

End Class
End Namespace
