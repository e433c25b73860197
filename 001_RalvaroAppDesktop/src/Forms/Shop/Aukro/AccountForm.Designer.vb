Namespace Forms.Shop.Aukro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccountForm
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
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.LoginLabel = New System.Windows.Forms.Label()
        Me.LoginTextBox = New System.Windows.Forms.TextBox()
        Me.PassLabel = New System.Windows.Forms.Label()
        Me.PassTextBox = New System.Windows.Forms.TextBox()
        Me.BankAccountNumberLabel = New System.Windows.Forms.Label()
        Me.BankAccountNumberTextBox = New System.Windows.Forms.TextBox()
        Me.ListingEnabledCheckBox = New System.Windows.Forms.CheckBox()
        Me.SellImportEnabledCheckBox = New System.Windows.Forms.CheckBox()
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'BindingSource
        '
        Me.BindingSource.DataSource = GetType(Ralvaro.Platform.Database.IntegrationAukroAccount)
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Size = New System.Drawing.Size(314, 25)
        Me.tsMain.Name = "tsMain"
        '
        'tsbOK
        '
        Me.tsbOK.Image = My.Resources.Resources.ok_16
        Me.tsbOK.Text = "OK"
        Me.tsbOK.Name = "tsbOK"
        '
        'tsbCancel
        '
        Me.tsbCancel.Image = My.Resources.Resources.cancel_16
        Me.tsbCancel.Text = "Zrušit"
        Me.tsbCancel.Name = "tsbCancel"
        '
        'LoginLabel
        '
        Me.LoginLabel.AutoSize = True
        Me.LoginLabel.Location = New System.Drawing.Point(12, 38)
        Me.LoginLabel.Text = "Přihlašovací jméno"
        Me.LoginLabel.Name = "LoginLabel"
        '
        'LoginTextBox
        '
        Me.LoginTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Login", True))
        Me.LoginTextBox.Location = New System.Drawing.Point(130, 35)
        Me.LoginTextBox.Size = New System.Drawing.Size(172, 20)
        Me.LoginTextBox.Name = "LoginTextBox"
        Me.LoginTextBox.TabIndex = 0
        '
        'PassLabel
        '
        Me.PassLabel.AutoSize = True
        Me.PassLabel.Location = New System.Drawing.Point(12, 64)
        Me.PassLabel.Text = "Heslo"
        Me.PassLabel.Name = "PassLabel"
        '
        'PassTextBox
        '
        Me.PassTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Pass", True))
        Me.PassTextBox.Location = New System.Drawing.Point(130, 61)
        Me.PassTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PassTextBox.Size = New System.Drawing.Size(172, 20)
        Me.PassTextBox.Name = "PassTextBox"
        Me.PassTextBox.TabIndex = 1
        '
        'BankAccountNumberLabel
        '
        Me.BankAccountNumberLabel.AutoSize = True
        Me.BankAccountNumberLabel.Location = New System.Drawing.Point(12, 90)
        Me.BankAccountNumberLabel.Text = "Bankovní účet"
        Me.BankAccountNumberLabel.Name = "BankAccountNumberLabel"
        '
        'BankAccountNumberTextBox
        '
        Me.BankAccountNumberTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "BankAccountNumber", True))
        Me.BankAccountNumberTextBox.Location = New System.Drawing.Point(130, 87)
        Me.BankAccountNumberTextBox.Size = New System.Drawing.Size(172, 20)
        Me.BankAccountNumberTextBox.Name = "BankAccountNumberTextBox"
        Me.BankAccountNumberTextBox.TabIndex = 2
        '
        'ListingEnabledCheckBox
        '
        Me.ListingEnabledCheckBox.AutoSize = True
        Me.ListingEnabledCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.BindingSource, "ListingEnabled", True))
        Me.ListingEnabledCheckBox.Location = New System.Drawing.Point(130, 115)
        Me.ListingEnabledCheckBox.Text = "Vystavování nabídek"
        Me.ListingEnabledCheckBox.Name = "ListingEnabledCheckBox"
        Me.ListingEnabledCheckBox.TabIndex = 3
        '
        'SellImportEnabledCheckBox
        '
        Me.SellImportEnabledCheckBox.AutoSize = True
        Me.SellImportEnabledCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.BindingSource, "SellImportEnabled", True))
        Me.SellImportEnabledCheckBox.Location = New System.Drawing.Point(130, 139)
        Me.SellImportEnabledCheckBox.Text = "Import objednávek"
        Me.SellImportEnabledCheckBox.Name = "SellImportEnabledCheckBox"
        Me.SellImportEnabledCheckBox.TabIndex = 4
        '
        'AccountForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(314, 168)
        Me.Controls.Add(Me.SellImportEnabledCheckBox)
        Me.Controls.Add(Me.ListingEnabledCheckBox)
        Me.Controls.Add(Me.BankAccountNumberTextBox)
        Me.Controls.Add(Me.BankAccountNumberLabel)
        Me.Controls.Add(Me.PassTextBox)
        Me.Controls.Add(Me.PassLabel)
        Me.Controls.Add(Me.LoginTextBox)
        Me.Controls.Add(Me.LoginLabel)
        Me.Controls.Add(Me.tsMain)
        Me.DataSource = GetType(Ralvaro.Platform.Database.IntegrationAukroAccount)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AccountForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Účet na Aukro.cz"
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents tsMain As System.Windows.Forms.ToolStrip
    Private WithEvents tsbOK As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Private WithEvents LoginLabel As System.Windows.Forms.Label
    Private WithEvents LoginTextBox As System.Windows.Forms.TextBox
    Private WithEvents PassLabel As System.Windows.Forms.Label
    Private WithEvents PassTextBox As System.Windows.Forms.TextBox
    Private WithEvents BankAccountNumberLabel As System.Windows.Forms.Label
    Private WithEvents BankAccountNumberTextBox As System.Windows.Forms.TextBox
    Private WithEvents ListingEnabledCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents SellImportEnabledCheckBox As System.Windows.Forms.CheckBox
End Class
End Namespace
