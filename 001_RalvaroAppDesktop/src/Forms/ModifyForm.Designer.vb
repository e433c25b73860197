Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ModifyForm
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
        Me.CategoryCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CategoryButton = New System.Windows.Forms.Button()
        Me.PriceCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PriceMethodPanel = New System.Windows.Forms.Panel()
        Me.AbsolutePriceValueRadioButton = New System.Windows.Forms.RadioButton()
        Me.RelativePriceChangeRadioButton = New System.Windows.Forms.RadioButton()
        Me.AbsolutePriceChangeRadioButton = New System.Windows.Forms.RadioButton()
        Me.PriceUnitLabel = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.AccountCheckBox = New System.Windows.Forms.CheckBox()
        Me.AccountComboBox = New System.Windows.Forms.ComboBox()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.PriceTextBox = New Ralvaro.App.Desktop.Controls.DecimalTextBox()
        Me.PriceMethodPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'CategoryCheckBox
        '
        Me.CategoryCheckBox.AutoSize = True
        Me.CategoryCheckBox.Location = New System.Drawing.Point(12, 12)
        Me.CategoryCheckBox.Name = "CategoryCheckBox"
        Me.CategoryCheckBox.Size = New System.Drawing.Size(101, 17)
        Me.CategoryCheckBox.TabIndex = 0
        Me.CategoryCheckBox.Text = "Změnit kategorii"
        Me.CategoryCheckBox.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(119, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(173, 1)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Label1"
        '
        'CategoryButton
        '
        Me.CategoryButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CategoryButton.Enabled = False
        Me.CategoryButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CategoryButton.Location = New System.Drawing.Point(12, 35)
        Me.CategoryButton.Name = "CategoryButton"
        Me.CategoryButton.Size = New System.Drawing.Size(280, 26)
        Me.CategoryButton.TabIndex = 2
        Me.CategoryButton.Text = "Vybrat kategorii"
        Me.CategoryButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CategoryButton.UseVisualStyleBackColor = True
        '
        'PriceCheckBox
        '
        Me.PriceCheckBox.AutoSize = True
        Me.PriceCheckBox.Location = New System.Drawing.Point(12, 75)
        Me.PriceCheckBox.Name = "PriceCheckBox"
        Me.PriceCheckBox.Size = New System.Drawing.Size(131, 17)
        Me.PriceCheckBox.TabIndex = 3
        Me.PriceCheckBox.Text = "Změnit cenu Kup Teď"
        Me.PriceCheckBox.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(147, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(146, 1)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Label2"
        '
        'PriceMethodPanel
        '
        Me.PriceMethodPanel.Controls.Add(Me.AbsolutePriceValueRadioButton)
        Me.PriceMethodPanel.Controls.Add(Me.RelativePriceChangeRadioButton)
        Me.PriceMethodPanel.Controls.Add(Me.AbsolutePriceChangeRadioButton)
        Me.PriceMethodPanel.Enabled = False
        Me.PriceMethodPanel.Location = New System.Drawing.Point(12, 98)
        Me.PriceMethodPanel.Name = "PriceMethodPanel"
        Me.PriceMethodPanel.Size = New System.Drawing.Size(280, 63)
        Me.PriceMethodPanel.TabIndex = 1015
        '
        'AbsolutePriceValueRadioButton
        '
        Me.AbsolutePriceValueRadioButton.AutoSize = True
        Me.AbsolutePriceValueRadioButton.Checked = True
        Me.AbsolutePriceValueRadioButton.Location = New System.Drawing.Point(0, 0)
        Me.AbsolutePriceValueRadioButton.Name = "AbsolutePriceValueRadioButton"
        Me.AbsolutePriceValueRadioButton.Size = New System.Drawing.Size(112, 17)
        Me.AbsolutePriceValueRadioButton.TabIndex = 5
        Me.AbsolutePriceValueRadioButton.TabStop = True
        Me.AbsolutePriceValueRadioButton.Text = "Absolutní hodnota"
        Me.AbsolutePriceValueRadioButton.UseVisualStyleBackColor = True
        '
        'RelativePriceChangeRadioButton
        '
        Me.RelativePriceChangeRadioButton.AutoSize = True
        Me.RelativePriceChangeRadioButton.Location = New System.Drawing.Point(0, 46)
        Me.RelativePriceChangeRadioButton.Name = "RelativePriceChangeRadioButton"
        Me.RelativePriceChangeRadioButton.Size = New System.Drawing.Size(102, 17)
        Me.RelativePriceChangeRadioButton.TabIndex = 1016
        Me.RelativePriceChangeRadioButton.Text = "Relativní změna"
        Me.RelativePriceChangeRadioButton.UseVisualStyleBackColor = True
        '
        'AbsolutePriceChangeRadioButton
        '
        Me.AbsolutePriceChangeRadioButton.AutoSize = True
        Me.AbsolutePriceChangeRadioButton.Location = New System.Drawing.Point(0, 23)
        Me.AbsolutePriceChangeRadioButton.Name = "AbsolutePriceChangeRadioButton"
        Me.AbsolutePriceChangeRadioButton.Size = New System.Drawing.Size(104, 17)
        Me.AbsolutePriceChangeRadioButton.TabIndex = 6
        Me.AbsolutePriceChangeRadioButton.Text = "Absolutní změna"
        Me.AbsolutePriceChangeRadioButton.UseVisualStyleBackColor = True
        '
        'PriceUnitLabel
        '
        Me.PriceUnitLabel.Enabled = False
        Me.PriceUnitLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.PriceUnitLabel.Location = New System.Drawing.Point(257, 168)
        Me.PriceUnitLabel.Name = "PriceUnitLabel"
        Me.PriceUnitLabel.Size = New System.Drawing.Size(35, 20)
        Me.PriceUnitLabel.TabIndex = 1017
        Me.PriceUnitLabel.Text = "CZK"
        Me.PriceUnitLabel.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(99, 206)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(194, 1)
        Me.Label3.TabIndex = 1019
        Me.Label3.Text = "Label3"
        '
        'AccountCheckBox
        '
        Me.AccountCheckBox.AutoSize = True
        Me.AccountCheckBox.Location = New System.Drawing.Point(12, 199)
        Me.AccountCheckBox.Name = "AccountCheckBox"
        Me.AccountCheckBox.Size = New System.Drawing.Size(82, 17)
        Me.AccountCheckBox.TabIndex = 1018
        Me.AccountCheckBox.Text = "Změnit účet"
        Me.AccountCheckBox.UseVisualStyleBackColor = True
        '
        'AccountComboBox
        '
        Me.AccountComboBox.DisplayMember = "Login"
        Me.AccountComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AccountComboBox.Enabled = False
        Me.AccountComboBox.FormattingEnabled = True
        Me.AccountComboBox.Location = New System.Drawing.Point(12, 222)
        Me.AccountComboBox.Name = "AccountComboBox"
        Me.AccountComboBox.Size = New System.Drawing.Size(280, 21)
        Me.AccountComboBox.TabIndex = 1020
        Me.AccountComboBox.ValueMember = "Login"
        '
        'OkButton
        '
        Me.OkButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkButton.Location = New System.Drawing.Point(137, 258)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(75, 23)
        Me.OkButton.TabIndex = 1021
        Me.OkButton.Text = "OK"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(218, 258)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 1022
        Me.Button2.Text = "Storno"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'PriceTextBox
        '
        Me.PriceTextBox.Decimals = 2
        Me.PriceTextBox.Enabled = False
        Me.PriceTextBox.Location = New System.Drawing.Point(12, 168)
        Me.PriceTextBox.Margin = New System.Windows.Forms.Padding(0)
        Me.PriceTextBox.Name = "PriceTextBox"
        Me.PriceTextBox.Size = New System.Drawing.Size(242, 20)
        Me.PriceTextBox.TabIndex = 1016
        Me.PriceTextBox.Text = "0,00"
        Me.PriceTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.PriceTextBox.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'ModifyForm
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(304, 293)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.AccountComboBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.AccountCheckBox)
        Me.Controls.Add(Me.PriceTextBox)
        Me.Controls.Add(Me.PriceMethodPanel)
        Me.Controls.Add(Me.PriceUnitLabel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PriceCheckBox)
        Me.Controls.Add(Me.CategoryButton)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CategoryCheckBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ModifyForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Hromadná úprava"
        Me.PriceMethodPanel.ResumeLayout(False)
        Me.PriceMethodPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents CategoryCheckBox As CheckBox
    Friend WithEvents Label1 As Label
    Private WithEvents CategoryButton As Button
    Private WithEvents PriceCheckBox As CheckBox
    Private WithEvents PriceTextBox As Ralvaro.App.Desktop.Controls.DecimalTextBox
    Friend WithEvents PriceMethodPanel As Panel
    Private WithEvents AbsolutePriceValueRadioButton As RadioButton
    Private WithEvents RelativePriceChangeRadioButton As RadioButton
    Private WithEvents AbsolutePriceChangeRadioButton As RadioButton
    Private WithEvents PriceUnitLabel As Button
    Friend WithEvents Label3 As Label
    Private WithEvents AccountCheckBox As CheckBox
    Friend WithEvents AccountComboBox As ComboBox
    Friend WithEvents OkButton As Button
    Friend WithEvents Button2 As Button
    Private WithEvents Label2 As Label
End Class
End Namespace
